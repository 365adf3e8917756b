' Moves Referrers rows between SQL Server and a typed ReferrersDataSet through the IDataAdapter
' contract, with fills by key, by referral source, title or postcode, paged fills, record counts
' and a transactional Update. The fill, count and update entry points each build a fresh DataStore
' in InitializeMembers, take a connection bound to the current transaction, work through shared
' instance fields such as rowReferrers, connDefault and the scan command and reader, and dispose
' the store in Cleanup. Reads go through a Scan method that builds one joined SELECT;
' LoadDataReferrers then copies each reader row into rowReferrers, derives the name columns and
' adds the row to the table. Update walks the changed rows inside one transaction, snapshots their
' original values, and routes each to insert, update or delete. Each of those checks concurrency
' and lookups, raises ReferrersUpdating and ReferrersUpdated, and maps database key errors to the
' nested exception types.
Imports Deklarit.Data
Imports Deklarit.EnterpriseServices
Imports vellaLix.MPBF.BusinessLogic
Imports System.Data
Imports System.Text
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Globalization
Imports Deklarit.Data.Helpers
Imports Deklarit.Utils

Namespace MPBF.SQL

    ''' <summary>
    ''' All per-call state lives in instance fields that each entry point overwrites: the target
    ''' data set, the current row, the connection, the commands and the readers. Overlapping calls
    ''' on one adapter instance would therefore share these fields. The multithreading remarks on
    ''' the methods concern different data set objects, not a shared adapter.
    ''' </summary>
    Public Class ReferrersDataAdapter : Implements System.Data.IDataAdapter, IReferrersDataAdapter

        '----------------------------------------------------------------
        ' Temp variable for the current data set. 
        '----------------------------------------------------------------
        Private ReferrersSet As ReferrersDataSet
        ''' <summary>
        ''' Transaction the connection is bound to. It is set through the Transaction property or,
        ''' while still Nothing, taken by Initialize from the thread's named data slot, and it is
        ''' passed to every GetReadWriteConnection call.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The row every helper reads and writes. It is a key carrier before a filtered scan, the
        ''' row being filled during a scan, and the row being saved during Update, where this field
        ''' is itself the For Each loop variable.
        ''' </summary>
        Private rowReferrers As ReferrersDataSet.ReferrersRow

        ''' <summary>
        ''' Created lazily by GetFillParameters and kept for the instance's lifetime. Once its first
        ''' Value is set, Fill(ReferrersDataSet) switches to a single-key lookup on every later
        ''' call.
        ''' </summary>
        Private fillDataParameters As DbParameter()

#Region "Declarations: Select String and constants, Events etc."
        ''' <summary>
        ''' Column list shared by every scan query, with TM1 the Referrers table and T2, T3 and T4
        ''' the left-joined Titles, Postcode and StateRegion tables. ScanLoadReferrers reads these
        ''' 26 columns by ordinal 0 to 25; for example, 12 is ReferrerSuburb and 24 is
        ''' ReferrerStateID. Inserting a column anywhere but the end shifts every later ordinal
        ''' there.
        ''' </summary>
        Private ReadOnly m_SelectString120 As String = "TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode]"

        ''' <summary>
        ''' Assigned values are discarded; reads always report Passthrough.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Assigned values are discarded; reads always report Ignore.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read returns a new, empty DataTableMappingCollection, so mappings added to it are
        ''' not kept, and nothing in the adapter consults them.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim tableMappingCollection As New DataTableMappingCollection()
                Return tableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' The schemaType argument is not used. Tables are copied in collection order. For a data
        ''' set with no tables, the array is declared with upper bound -1, which VB creates as a
        ''' zero-length array.
        ''' </summary>
        Public Overloads Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            'Currently the DataSet does not contain the schema, so just return all tables in the supplied data set.
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

#End Region

        ''' <summary>
        ''' Runs at the start of each fill, count and update path. It replaces ReferrersSet with a
        ''' new empty set, resets scratch state through Initialize, and opens a new DataStore that
        ''' Cleanup later disposes. Callers that work on their own data set reassign ReferrersSet
        ''' after this call, since it would otherwise still point at the empty set created here.
        ''' </summary>
        Private Sub InitializeMembers()
            ReferrersSet = New ReferrersDataSet

            Initialize()

            ' The SQL Server handler and the SqlClient provider match the T-SQL used throughout,
            ' such as TOP, ROW_NUMBER and table hints. The slot name is the same one Initialize
            ' reads an ambient transaction from.
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Lets a caller enlist the adapter in an existing transaction. The value survives between
        ''' calls, because Initialize only fills it when it is Nothing.
        ''' </summary>
        Public Property Transaction As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

#Region "Fill. Methods for selecting from the database."

        ''' <summary>
        ''' Reads the ReferrerGUID column and delegates to the key-based Fill. A DBNull or non-Guid
        ''' value fails the CType conversion before any database work.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As ReferrersDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("ReferrerGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload but takes a DataRow, so a row from another data set can
        ''' be reloaded by its key.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As ReferrersDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("ReferrerGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Loads the rows with this key through FillByReferrerGUID and turns a miss into
        ''' ReferrersNotFoundException. Its message is formatted from the inex resource string and
        ''' the localized table name.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As ReferrersDataSet, ByVal referrerGUID As System.Guid) As Integer Implements IReferrersDataAdapter.Fill
            If (FillByReferrerGUID(dataSet, referrerGUID) = False) Then
                Throw New ReferrersNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referrers")))
            End If

            ' Returns 0 rather than a row count; a miss is signalled only by the exception above.
            Return 0
        End Function

        ''' <summary>
        '''   Fills the supplied <see cref="ReferrersDataSet" /> with data.
        ''' </summary>
        ''' <param name="dataSet">The dataset to fill.</param>
        ''' <returns>0.</returns>
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function Fill(ByVal dataSet As ReferrersDataSet) As Integer Implements IReferrersDataAdapter.Fill

            ' Once GetFillParameters has been called and its Value set, this overload loads only the
            ' referrer whose GUID is in the first parameter's Value, converted through its string
            ' form, and throws if none matches.
            If (Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing) Then
                'Use provided parameters 
                Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
            Else

                Try
                    Me.InitializeMembers()

                    'Create connections etc.
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    ' Must follow InitializeMembers, which replaced ReferrersSet with a new empty
                    ' set. From here on, rows are added straight into the caller's data set.
                    ReferrersSet = dataSet
                    ' Without a preset key, the whole table is read: startRow 0 and maxRows -1
                    ' make ScanStartReferrers use its unlimited query with no WHERE clause.
                    LoadChildReferrers(0, -1)

                    ' Marks every row of the caller's data set Unchanged, including edits it held
                    ' before this call, so a later Update does not try to insert the rows just
                    ' loaded.
                    dataSet.AcceptChanges()
                Finally
                    ' Disposes the DataStore even when loading throws, so the connection it owns
                    ' does not outlive the call.
                    Me.Cleanup()
                End Try

            End If

            Return 0
        End Function

        ''' <summary>
        ''' Returns true if found.
        ''' </summary>
        Public Overloads Overridable Function FillByReferrerGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerGUID As System.Guid) As Boolean Implements IReferrersDataAdapter.FillByReferrerGUID
            InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                ' The new row is not added to the table here. It only carries the key that
                ' ScanByReferrerGUID binds as its parameter; ScanLoadReferrers then overwrites it
                ' with the first result before LoadDataReferrers adds it.
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                rowReferrers.ReferrerGUID = referrerGUID
                ' startRow 0 and maxRows -1 select the unpaged query, so every row with this key
                ' is loaded.
                LoadByReferrerGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            ' LoadDataReferrers set RcdFound120 back to 1 when at least one row was added, so a
            ' match returns True even though the final reader advance had cleared it.
            If (RcdFound120 = 0) Then
                FillByReferrerGUID = False
            Else
                FillByReferrerGUID = True
            End If
        End Function

        '''<exclude />
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function FillByReferralSourceGUID(ByVal dataSet As ReferrersDataSet, ByVal referralSourceGUID As System.Guid) As Integer Implements IReferrersDataAdapter.FillByReferralSourceGUID
            ' Appends every referrer whose ReferralSourceGUID matches to the rows already in the
            ' data set. The result is 0 whatever is loaded; GetRecordCountByReferralSourceGUID
            ' gives the count.
            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                ' Key carrier only: ScanByReferralSourceGUID reads ReferralSourceGUID from this
                ' row for its parameter.
                rowReferrers.ReferralSourceGUID = referralSourceGUID
                LoadByReferralSourceGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <exclude />
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function FillPageByReferralSourceGUID(ByVal dataSet As ReferrersDataSet, ByVal referralSourceGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPageByReferralSourceGUID
            ' Paged form of FillByReferralSourceGUID. Rows are ordered by ReferrerGUID, startRow
            ' is zero-based and maxRows caps the rows added. For example, startRow 20 with maxRows
            ' 10 loads the 21st to 30th matches, while a negative maxRows ignores startRow and
            ' loads all matches.
            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                rowReferrers.ReferralSourceGUID = referralSourceGUID
                LoadByReferralSourceGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        '''<exclude />
        Public Overloads Overridable Function GetRecordCountByReferralSourceGUID(ByVal referralSourceGUID As System.Guid) As Integer Implements IReferrersDataAdapter.GetRecordCountByReferralSourceGUID
            ' Declared outside the Try, so the value computed inside can be returned after the
            ' Finally block has run Cleanup.
            Dim recCount As Integer

            Try
                Me.InitializeMembers()

                recCount = GetInternalRecordCountByReferralSourceGUID(referralSourceGUID)
            Finally
                Me.Cleanup()
            End Try

            Return recCount
        End Function

        ''' <remarks>Has to be called from methods which implicitly initializes gx members.</remarks>
        Private Function GetInternalRecordCountByReferralSourceGUID(ByVal referralSourceGUID As System.Guid) As Integer
            'Create connections etc.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' NOLOCK lets the count include rows from transactions not yet committed, so it can
            ' differ from what a following fill returns.
            cmReferrersSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referrers] WITH (NOLOCK) WHERE [ReferralSourceGUID] = @ReferralSourceGUID ", False)
            ' Adds the parameter only when the command has none, so a command object that already
            ' carries it is not given a duplicate.
            If cmReferrersSelect1.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect1, Command).SetParameterGuid(0, referralSourceGUID)
            ReferrersSelect1 = cmReferrersSelect1.FetchData()
            ' A NULL result is read as 0. The value is stored in the recordCount field and also
            ' returned.
            If (ReferrersSelect1.IsDBNull(0)) Then recordCount = 0 Else recordCount = ReferrersSelect1.GetInt32(0)
            ReferrersSelect1.Close()
            Return recordCount
        End Function

        ''' <exclude />
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function FillByReferrerTitleGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerTitleGUID As System.Guid) As Integer Implements IReferrersDataAdapter.FillByReferrerTitleGUID
            ' Loads every referrer with the given ReferrerTitleGUID. Like the other filtered
            ' fills, it returns 0 and accepts all changes in the data set afterwards.
            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                rowReferrers.ReferrerTitleGUID = referrerTitleGUID
                LoadByReferrerTitleGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <exclude />
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function FillPageByReferrerTitleGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPageByReferrerTitleGUID
            ' Paged form of FillByReferrerTitleGUID, with the same startRow and maxRows rules as
            ' FillPageByReferralSourceGUID.
            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                rowReferrers.ReferrerTitleGUID = referrerTitleGUID
                LoadByReferrerTitleGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        '''<exclude />
        Public Overloads Overridable Function GetRecordCountByReferrerTitleGUID(ByVal referrerTitleGUID As System.Guid) As Integer Implements IReferrersDataAdapter.GetRecordCountByReferrerTitleGUID
            Dim recCount As Integer

            Try
                Me.InitializeMembers()

                recCount = GetInternalRecordCountByReferrerTitleGUID(referrerTitleGUID)
            Finally
                Me.Cleanup()
            End Try

            Return recCount
        End Function

        ''' <remarks>Has to be called from methods which implicitly initializes gx members.</remarks>
        Private Function GetInternalRecordCountByReferrerTitleGUID(ByVal referrerTitleGUID As System.Guid) As Integer
            'Create connections etc.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Counts by ReferrerTitleGUID with NOLOCK; a GUID no row carries simply yields 0.
            cmReferrersSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referrers] WITH (NOLOCK) WHERE [ReferrerTitleGUID] = @ReferrerTitleGUID ", False)
            If cmReferrersSelect2.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect2, Command).SetParameterGuid(0, referrerTitleGUID)
            ReferrersSelect2 = cmReferrersSelect2.FetchData()
            If (ReferrersSelect2.IsDBNull(0)) Then recordCount = 0 Else recordCount = ReferrersSelect2.GetInt32(0)
            ReferrersSelect2.Close()
            Return recordCount
        End Function

        ''' <exclude />
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function FillByReferrerPostcodeGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerPostcodeGUID As System.Guid) As Integer Implements IReferrersDataAdapter.FillByReferrerPostcodeGUID
            ' Loads every referrer that points at the given Postcode row, appending to the rows
            ' already held.
            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                rowReferrers.ReferrerPostcodeGUID = referrerPostcodeGUID
                LoadByReferrerPostcodeGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <exclude />
        ''' <remarks>Supports multithreading for different <paramref name="dataSet" /> objects.
        '''   Concurrent access to the same <paramref name="dataSet" /> object can
        '''   corrupt the data.</remarks>
        Public Overloads Overridable Function FillPageByReferrerPostcodeGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerPostcodeGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPageByReferrerPostcodeGUID
            ' Paged form of FillByReferrerPostcodeGUID, with the same startRow and maxRows rules
            ' as the other paged fills.
            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
                rowReferrers.ReferrerPostcodeGUID = referrerPostcodeGUID
                LoadByReferrerPostcodeGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        '''<exclude />
        Public Overloads Overridable Function GetRecordCountByReferrerPostcodeGUID(ByVal referrerPostcodeGUID As System.Guid) As Integer Implements IReferrersDataAdapter.GetRecordCountByReferrerPostcodeGUID
            Dim recCount As Integer

            Try
                Me.InitializeMembers()

                recCount = GetInternalRecordCountByReferrerPostcodeGUID(referrerPostcodeGUID)
            Finally
                Me.Cleanup()
            End Try

            Return recCount
        End Function

        ''' <remarks>Has to be called from methods which implicitly initializes gx members.</remarks>
        Private Function GetInternalRecordCountByReferrerPostcodeGUID(ByVal referrerPostcodeGUID As System.Guid) As Integer
            'Create connections etc.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Counts referrers per postcode key with NOLOCK, following the same pattern as the
            ' other two filtered counts.
            cmReferrersSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referrers] WITH (NOLOCK) WHERE [ReferrerPostcodeGUID] = @ReferrerPostcodeGUID ", False)
            If cmReferrersSelect3.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect3, Command).SetParameter(0, referrerPostcodeGUID)
            ReferrersSelect3 = cmReferrersSelect3.FetchData()
            If (ReferrersSelect3.IsDBNull(0)) Then recordCount = 0 Else recordCount = ReferrersSelect3.GetInt32(0)
            ReferrersSelect3.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' IDataAdapter entry point. A typed ReferrersDataSet is filled directly. Any other DataSet
        ''' gets a fresh typed set filled and then merged in, so the caller's set receives the
        ''' Referrers table and its rows through Merge.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IReferrersDataAdapter.Fill
            ReferrersSet = TryCast(dataSet, ReferrersDataSet)
            If Not ReferrersSet Is Nothing Then
                Return Fill(ReferrersSet)
            Else
                ReferrersSet = New ReferrersDataSet
                ' Filled into a separate typed set, because the loaders write through typed
                ' ReferrersDataSet members that a plain DataSet lacks.
                Fill(ReferrersSet)
                dataSet.Merge(ReferrersSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Pages through the whole table ordered by ReferrerGUID. With startRow 0, the query is a
        ''' plain TOP maxRows; otherwise it is a ROW_NUMBER window, as built in ScanStartReferrers.
        ''' </summary>
        Public Overloads Overridable Function FillPage(ByVal dataSet As ReferrersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPage

            Me.InitializeMembers()

            'Create connections etc.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet
                LoadChildReferrers(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        '''<exclude />
        Public Overloads Overridable Function GetRecordCount() As Integer Implements IReferrersDataAdapter.GetRecordCount

            ' GetInternalRecordCount uses dsDefault, so InitializeMembers must run first. This
            ' wrapper provides that and releases the store in Finally whether or not the count
            ' succeeds.
            Dim recCount As Integer

            Try
                Me.InitializeMembers()

                recCount = GetInternalRecordCount()
            Finally
                Me.Cleanup()
            End Try

            Return recCount
        End Function

        ''' <remarks>Has to be called from methods which implicitly initializes gx members.</remarks>
        Private Function GetInternalRecordCount() As Integer
            'Create connections etc.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' No WHERE clause and no parameter, so this counts every Referrers row, read with
            ' NOLOCK.
            cmReferrersSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referrers] WITH (NOLOCK) ", False)
            ReferrersSelect4 = cmReferrersSelect4.FetchData()
            If (ReferrersSelect4.IsDBNull(0)) Then recordCount = 0 Else recordCount = ReferrersSelect4.GetInt32(0)
            ReferrersSelect4.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Returns the same one-element array on every call. Setting its Value to a Guid, or a
        ''' string in GUID form, makes the parameterless Fill load only that referrer and throw
        ''' ReferrersNotFoundException when none matches.
        ''' </summary>
        Public Overloads Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                ' Built from the SqlClient provider factory, the same provider name the DataStore
                ' is opened with.
                Dim parameter As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
                parameter.ParameterName = "ReferrerGUID"
                parameter.DbType = DbType.Guid

                fillDataParameters = New DbParameter() {parameter}
            End If
            Return fillDataParameters
        End Function

#End Region

#Region "Update. Methods for updating the database."

        ''' <exclude />
        Public Overloads Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IReferrersDataAdapter.Update
            ' The return value is 0 in every path that returns; failures surface only as
            ' exceptions.
            Update = 0

            ' InitializeMembers replaces ReferrersSet, which is why the caller's set is assigned
            ' to it right after this call.
            Me.InitializeMembers()

            'Assign data set to instance variable
            ReferrersSet = TryCast(dataSet, ReferrersDataSet)
            'Create connections etc.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Only a typed ReferrersDataSet can be saved. Any other DataSet, even one holding a
            ' Referrers table, ends in ArgumentException after the store is disposed.
            If Not ReferrersSet Is Nothing Then

                Try
                    ' All inserts, updates and deletes of this call share one transaction, so a
                    ' failure on any row rolls back the rows already written in this pass.
                    connDefault.BeginTransaction()

                    'Iterate trough the rows table for and perform the requested
                    'action for each row of data.
                    For Each rowReferrers In ReferrersSet.Referrers
                        ' Rows that IsRowChanged does not accept are skipped without database
                        ' work. The loop variable is the rowReferrers field itself, so every
                        ' helper below works on the current row without it being passed.
                        If IsRowChanged(rowReferrers) Then
                            ' Must run before the branch below. It sets Gx_mode, captures the
                            ' original values for the concurrency check, and sets _Gxremove. For
                            ' deleted rows it also swaps rowReferrers for a readable copy.
                            ReadRowReferrers()
                            ' Added rows are inserted. Otherwise _Gxremove, set by
                            ' ReadRowReferrers from the Deleted state, chooses delete over update.
                            If rowReferrers.RowState = DataRowState.Added Then
                                InsertReferrers()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateReferrers()
                                End If

                            End If
                        End If
                    Next
                    'Commit transaction
                    connDefault.Commit()

                    ' AcceptChanges runs only after every changed row has been written and
                    ' committed. If any row or the commit fails, the exception skips this line and
                    ' the data set keeps its pending changes while the transaction is rolled back.
                    dataSet.AcceptChanges()

                Catch e As System.Exception
                    'On error make sure that the transaction is rolled back.
                    'Also, rethrow the exception in order to let the caller trap it. 
                    connDefault.Rollback()
                    ' Rethrown after the rollback, so the caller sees the failure itself, such as
                    ' ReferrersDataChangedException or a foreign-key exception. Finally still
                    ' disposes the store.
                    Throw e
                Finally
                    Me.Cleanup()
                End Try

            Else
                'Supplied data set is Nothing
                Me.Cleanup()
                ' Cleanup runs before the throw because this branch lies outside the Try whose
                ' Finally would otherwise dispose the store.
                Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
            End If

        End Function

        ''' <summary>
        ''' Called once per scanned row. The derived name columns are computed before the row joins
        ''' the table, so the added row already carries them.
        ''' </summary>
        Private Sub LoadRowReferrers()
            OnLoadActionsReferrers()
            AddRowReferrers()
        End Sub

        ''' <remarks>Reads the original column values of the current row.</remarks>
        Private Sub ReadRowReferrers()
            ' Gx_mode follows the row state. CheckOptimisticConcurrencyReferrers reads it to
            ' decide whether to check, and AfterConfirmReferrers passes it to ReferrersUpdating.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowReferrers.RowState)
            ' ADO.NET does not allow reading or writing the current values of a deleted row, so
            ' ReferrerCreated is normalized through DateTimeUtil only for the other states.
            If rowReferrers.RowState <> DataRowState.Deleted Then
                rowReferrers.Item("ReferrerCreated") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowReferrers.Item("ReferrerCreated"))
            End If

            ' Reads the original attributes for optimistic UPDATE
            If rowReferrers.RowState <> DataRowState.Added Then

                ' Original versions hold the values as they were when loaded or last accepted.
                ' CheckOptimisticConcurrencyReferrers compares the stored database row against
                ' these, so an edit made in memory is not taken for a change by someone else.
                m__ReferrerCreatedOriginal = rowReferrers.Item("ReferrerCreated", DataRowVersion.Original)
                m__ReferrerFirstNameOriginal = rowReferrers.Item("ReferrerFirstName", DataRowVersion.Original)
                m__ReferrerLastNameOriginal = rowReferrers.Item("ReferrerLastName", DataRowVersion.Original)
                m__ReferrerOrganisationOriginal = rowReferrers.Item("ReferrerOrganisation", DataRowVersion.Original)
                m__ReferrerPhone1Original = rowReferrers.Item("ReferrerPhone1", DataRowVersion.Original)
                m__ReferrerPhone2Original = rowReferrers.Item("ReferrerPhone2", DataRowVersion.Original)
                m__ReferrerFaxOriginal = rowReferrers.Item("ReferrerFax", DataRowVersion.Original)
                m__ReferrerAddressLine1Original = rowReferrers.Item("ReferrerAddressLine1", DataRowVersion.Original)
                m__ReferrerAddressLine2Original = rowReferrers.Item("ReferrerAddressLine2", DataRowVersion.Original)
                m__ReferrerProviderIDOriginal = rowReferrers.Item("ReferrerProviderID", DataRowVersion.Original)
                m__ReferrerEmailOriginal = rowReferrers.Item("ReferrerEmail", DataRowVersion.Original)
                m__ArgusEmailAddressOriginal = rowReferrers.Item("ArgusEmailAddress", DataRowVersion.Original)
                m__ReferrerSecureMessagingProviderOriginal = rowReferrers.Item("ReferrerSecureMessagingProvider", DataRowVersion.Original)
                m__ReferralNetUserIDOriginal = rowReferrers.Item("ReferralNetUserID", DataRowVersion.Original)
                m__MedicalObjectsUserIDOriginal = rowReferrers.Item("MedicalObjectsUserID", DataRowVersion.Original)
                m__ReferrerInactiveOriginal = rowReferrers.Item("ReferrerInactive", DataRowVersion.Original)
                m__ReferralSourceGUIDOriginal = rowReferrers.Item("ReferralSourceGUID", DataRowVersion.Original)
                m__ReferrerTitleGUIDOriginal = rowReferrers.Item("ReferrerTitleGUID", DataRowVersion.Original)
                m__ReferrerPostcodeGUIDOriginal = rowReferrers.Item("ReferrerPostcodeGUID", DataRowVersion.Original)
                m__ReferrerATAPSCodeOriginal = rowReferrers.Item("ReferrerATAPSCode", DataRowVersion.Original)
            Else
                ' An added row has no Original version, and reading one would throw in ADO.NET, so
                ' the current values are stored in their place.
                m__ReferrerCreatedOriginal = rowReferrers.Item("ReferrerCreated")
                m__ReferrerFirstNameOriginal = rowReferrers.Item("ReferrerFirstName")
                m__ReferrerLastNameOriginal = rowReferrers.Item("ReferrerLastName")
                m__ReferrerOrganisationOriginal = rowReferrers.Item("ReferrerOrganisation")
                m__ReferrerPhone1Original = rowReferrers.Item("ReferrerPhone1")
                m__ReferrerPhone2Original = rowReferrers.Item("ReferrerPhone2")
                m__ReferrerFaxOriginal = rowReferrers.Item("ReferrerFax")
                m__ReferrerAddressLine1Original = rowReferrers.Item("ReferrerAddressLine1")
                m__ReferrerAddressLine2Original = rowReferrers.Item("ReferrerAddressLine2")
                m__ReferrerProviderIDOriginal = rowReferrers.Item("ReferrerProviderID")
                m__ReferrerEmailOriginal = rowReferrers.Item("ReferrerEmail")
                m__ArgusEmailAddressOriginal = rowReferrers.Item("ArgusEmailAddress")
                m__ReferrerSecureMessagingProviderOriginal = rowReferrers.Item("ReferrerSecureMessagingProvider")
                m__ReferralNetUserIDOriginal = rowReferrers.Item("ReferralNetUserID")
                m__MedicalObjectsUserIDOriginal = rowReferrers.Item("MedicalObjectsUserID")
                m__ReferrerInactiveOriginal = rowReferrers.Item("ReferrerInactive")
                m__ReferralSourceGUIDOriginal = rowReferrers.Item("ReferralSourceGUID")
                m__ReferrerTitleGUIDOriginal = rowReferrers.Item("ReferrerTitleGUID")
                m__ReferrerPostcodeGUIDOriginal = rowReferrers.Item("ReferrerPostcodeGUID")
                m__ReferrerATAPSCodeOriginal = rowReferrers.Item("ReferrerATAPSCode")
            End If

            ' Recomputed for every row; Update reads it to choose Delete.
            _Gxremove = rowReferrers.RowState = DataRowState.Deleted
            If _Gxremove Then
                ' The copy is built from the original version, so Delete and
                ' OnDeleteControlsReferrers can read ReferrerGUID and the lookup keys. From here
                ' on, rowReferrers refers to the row CloneOriginalDataRow returned, and Delete
                ' later calls Delete on that object.
                rowReferrers = CType(DataSetUtil.CloneOriginalDataRow(rowReferrers), ReferrersDataSet.ReferrersRow)
            End If
        End Sub

        ''' <summary>
        '''   Reads all Component and Component structure tables from
        '''   the database for the supplied row.
        ''' </summary>
        Private Sub LoadReferrers()
            'Load structure Referrers from table Titles
            If Not rowReferrers.IsReferrerTitleGUIDNull AndAlso Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                ' A null or Guid.Empty title key skips the lookup and clears
                ' ReferrerTitleDescription, so an empty GUID acts like no title. A key with no
                ' Titles row leaves the description as it was.
                Dim cmReferrersSelect5 As ReadWriteCommand = connDefault.GetCommand("SELECT [Title] AS ReferrerTitleDescription FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ReferrerTitleGUID ", False)
                If cmReferrersSelect5.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
                End If
                CType(cmReferrersSelect5, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
                Dim ReferrersSelect5 As IDataReader = cmReferrersSelect5.FetchData()
                If (CType(cmReferrersSelect5, Command).HasMoreRows) Then
                    rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(ReferrersSelect5, 0)
                End If
                ReferrersSelect5.Close()
            Else
                rowReferrers.Item("ReferrerTitleDescription") = System.Convert.DBNull
            End If

            ' The derived names are set only when every part is non-null, and otherwise keep their
            ' previous value. With title T, first name F and last name L, the three results are "T
            ' F L", "L, F" and "F L".
            If (Not rowReferrers.IsReferrerTitleDescriptionNull AndAlso Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If

            If (Not rowReferrers.IsReferrerLastNameNull AndAlso Not rowReferrers.IsReferrerFirstNameNull) Then
                rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
            End If

            If (Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If
            'Load structure Referrers from table Postcode
            If Not rowReferrers.IsReferrerPostcodeGUIDNull Then

                ' This lookup also fills ReferrerStateID, which the StateRegion block below reads,
                ' so the two blocks must stay in this order.
                Dim cmReferrersSelect6 As ReadWriteCommand = connDefault.GetCommand("SELECT [Suburb] AS ReferrerSuburb, [Postcode] AS ReferrerPostcode, [StateID] AS ReferrerStateID FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @ReferrerPostcodeGUID ", False)
                If cmReferrersSelect6.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
                End If
                CType(cmReferrersSelect6, Command).SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
                Dim ReferrersSelect6 As IDataReader = cmReferrersSelect6.FetchData()
                If (CType(cmReferrersSelect6, Command).HasMoreRows) Then
                    rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(ReferrersSelect6, 0)
                    rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(ReferrersSelect6, 1)
                    rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(ReferrersSelect6, 2)
                End If
                ReferrersSelect6.Close()

            Else
                ' With no postcode the state id is cleared too, which in turn makes the
                ' StateRegion block below clear ReferrerStateRegion.
                rowReferrers.Item("ReferrerSuburb") = System.Convert.DBNull
                rowReferrers.Item("ReferrerPostcode") = System.Convert.DBNull
                rowReferrers.Item("ReferrerStateID") = System.Convert.DBNull
            End If
            'Load structure Referrers from table StateRegion
            If Not rowReferrers.IsReferrerStateIDNull Then

                ' StateID is an integer key, hence the Int32 parameter type, unlike the GUID
                ' lookups above.
                Dim cmReferrersSelectState As ReadWriteCommand = connDefault.GetCommand("SELECT [StateRegion] AS ReferrerStateRegion FROM [StateRegion] WITH (NOLOCK) WHERE [StateID] = @ReferrerStateID ", False)
                If cmReferrersSelectState.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelectState.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerStateID", DbType.Int32))
                End If
                CType(cmReferrersSelectState, Command).SetParameter(0, rowReferrers.Item("ReferrerStateID"))
                Dim ReferrersSelectState As IDataReader = cmReferrersSelectState.FetchData()
                If (CType(cmReferrersSelectState, Command).HasMoreRows) Then
                    rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(ReferrersSelectState, 0)
                End If
                ReferrersSelectState.Close()

            Else
                rowReferrers.Item("ReferrerStateRegion") = System.Convert.DBNull
            End If
        End Sub

        ''' <summary>
        ''' Scanned rows already carry ReferrerTitleDescription from the Titles join, so only the
        ''' three derived names are computed here. The null rules and formats are the same as in
        ''' LoadReferrers.
        ''' </summary>
        Private Sub OnLoadActionsReferrers()
            If (Not rowReferrers.IsReferrerTitleDescriptionNull AndAlso Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If

            If (Not rowReferrers.IsReferrerLastNameNull AndAlso Not rowReferrers.IsReferrerFirstNameNull) Then
                rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
            End If

            If (Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If
        End Sub

        ''' <summary>
        '''   Reads all Component and Component structure tables from
        '''   the database for the supplied row. Does a relation integrity check
        '''   if a required value is missing or the foreign key is invalid. 
        '''   Throws ForeignKeyNotFoundException when the relation fails.
        ''' </summary>
        Private Sub CheckExtendedTableReferrers()
            'Load structure Referrers from table Titles
            If Not rowReferrers.IsReferrerTitleGUIDNull AndAlso Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                ' Validation path run before insert and update. Unlike LoadReferrers, it throws
                ' the matching ForeignKeyNotFoundException subclass when a non-empty title or
                ' postcode key has no lookup row, and it does so before the INSERT or UPDATE is
                ' built.
                Dim cmReferrersSelect5 As ReadWriteCommand = connDefault.GetCommand("SELECT [Title] AS ReferrerTitleDescription FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ReferrerTitleGUID ", False)
                If cmReferrersSelect5.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
                End If
                CType(cmReferrersSelect5, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
                Dim ReferrersSelect5 As IDataReader = cmReferrersSelect5.FetchData()
                If Not CType(cmReferrersSelect5, Command).HasMoreRows Then
                    'If not found, check if the key is null or not
                    If Not rowReferrers.ReferrerTitleGUID.Equals(Guid.Empty) Then
                        ReferrersSelect5.Close()
                        ' The reader is closed before the throw, because the close further down is
                        ' skipped by the exception.
                        Throw New TitlesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Titles")))
                    End If
                End If
                rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(ReferrersSelect5, 0)
                ReferrersSelect5.Close()
            Else
                ' A null or Guid.Empty title key is accepted and simply clears the description.
                rowReferrers.Item("ReferrerTitleDescription") = System.Convert.DBNull
            End If
            If (Not rowReferrers.IsReferrerTitleDescriptionNull AndAlso Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If

            If (Not rowReferrers.IsReferrerLastNameNull AndAlso Not rowReferrers.IsReferrerFirstNameNull) Then
                rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
            End If

            If (Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If
            'Load structure Referrers from table Postcode
            If Not rowReferrers.IsReferrerPostcodeGUIDNull Then

                ' Postcode is checked before state, because the Postcode row supplies the
                ' ReferrerStateID that the next block validates.
                Dim cmReferrersSelect6 As ReadWriteCommand = connDefault.GetCommand("SELECT [Suburb] AS ReferrerSuburb, [Postcode] AS ReferrerPostcode, [StateID] AS ReferrerStateID FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @ReferrerPostcodeGUID ", False)
                If cmReferrersSelect6.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
                End If
                CType(cmReferrersSelect6, Command).SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
                Dim ReferrersSelect6 As IDataReader = cmReferrersSelect6.FetchData()
                If Not CType(cmReferrersSelect6, Command).HasMoreRows Then
                    'If not found, check if the key is null or not
                    If Not rowReferrers.ReferrerPostcodeGUID.Equals(Guid.Empty) Then
                        ReferrersSelect6.Close()
                        Throw New PostcodeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Postcode")))
                    End If
                End If
                rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(ReferrersSelect6, 0)
                rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(ReferrersSelect6, 1)
                rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(ReferrersSelect6, 2)
                ReferrersSelect6.Close()
            Else
                rowReferrers.Item("ReferrerSuburb") = System.Convert.DBNull
                rowReferrers.Item("ReferrerPostcode") = System.Convert.DBNull
                rowReferrers.Item("ReferrerStateID") = System.Convert.DBNull
            End If
            'Load structure Referrers from table StateRegion
            If Not rowReferrers.IsReferrerStateIDNull Then

                Dim cmReferrersSelectState As ReadWriteCommand = connDefault.GetCommand("SELECT [StateRegion] AS ReferrerStateRegion FROM [StateRegion] WITH (NOLOCK) WHERE [StateID] = @ReferrerStateID ", False)
                If cmReferrersSelectState.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelectState.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerStateID", DbType.Int32))
                End If
                CType(cmReferrersSelectState, Command).SetParameter(0, rowReferrers.Item("ReferrerStateID"))
                Dim ReferrersSelectState As IDataReader = cmReferrersSelectState.FetchData()
                If Not CType(cmReferrersSelectState, Command).HasMoreRows Then
                    If 0 <> rowReferrers.ReferrerStateID Then
                        ReferrersSelectState.Close()
                        Throw New StateRegionForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("StateRegion")))
                    End If
                End If
                rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(ReferrersSelectState, 0)
                ReferrersSelectState.Close()
            Else
                rowReferrers.Item("ReferrerStateRegion") = System.Convert.DBNull
            End If

            ' Checked after all lookups: Guid.Empty as ReferrerGUID is refused with
            ' EmptyNotAllowedException, whatever the other columns hold.
            If (Guid.Empty.Equals(rowReferrers.ReferrerGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Referrer GUID"))
            End If
        End Sub

        ''' <summary>
        '''   Determines whether a row can be inserted or updated in the database since all
        '''   column keys have a valid value.
        ''' </summary>
        ''' <remarks>
        '''   Checks if the referenced GUID still exists in the database.
        ''' </remarks>
        Private Sub CheckIntegrityErrorsReferrers()
            'Find which of the referenced rows that no longer exists in the database and build a error message from resources.
            If Not rowReferrers.IsReferralSourceGUIDNull Then

                ' Runs only after the database reported a foreign-key error for an insert or
                ' update. It finds out whether ReferralSourceGUID caused it by looking that key
                ' up; title, postcode and state were already validated in
                ' CheckExtendedTableReferrers.
                If Not Guid.Empty.Equals(rowReferrers.ReferralSourceGUID) Then
                    Dim cmReferrersCheckIntegrityErrorsReferrers As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferralSourceGUID] FROM [ReferralSource] WITH (NOLOCK) WHERE [ReferralSourceGUID] = @ReferralSourceGUID ", False)
                    If cmReferrersCheckIntegrityErrorsReferrers.IDbCommand.Parameters.Count = 0 Then
                        cmReferrersCheckIntegrityErrorsReferrers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
                    End If
                    CType(cmReferrersCheckIntegrityErrorsReferrers, Command).SetParameterGuid(0, rowReferrers.Item("ReferralSourceGUID"))
                    Dim ReferrersCheckIntegrityErrorsReferrers As IDataReader = cmReferrersCheckIntegrityErrorsReferrers.FetchData()
                    ' No ReferralSource row for a non-empty key identifies the referral source as
                    ' the broken reference.
                    If Not CType(cmReferrersCheckIntegrityErrorsReferrers, Command).HasMoreRows Then
                        If Not rowReferrers.ReferralSourceGUID.Equals(Guid.Empty) Then
                            'Key is not found. Since key is not null, the row was not inserted or updated in the database.
                            ReferrersCheckIntegrityErrorsReferrers.Close()
                            Throw New ReferralSourceForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralSource")))
                        End If
                    End If
                    ReferrersCheckIntegrityErrorsReferrers.Close()
                End If
            End If

            ' Reached when the referral source exists, is null or is empty. The unqualified name
            ' binds to the nested ForeignKeyNotFoundException of this class. Either way this
            ' method ends in an exception, which stops its caller before ReferrersUpdated is
            ' raised.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Loads one referrer by the ReferrerGUID already held in rowReferrers and sets RcdFound120
        ''' to 1 or 0. On a hit it fills the lookup and derived columns through LoadReferrers.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            ' Reads only Referrers columns, ordinals 0 to 20. The joined values come from the
            ' separate lookups in LoadReferrers rather than from joins.
            Dim cmReferrersSelect8 As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferrerGUID], [ReferrerCreated], [ReferrerFirstName], [ReferrerLastName], [ReferrerOrganisation], [ReferrerPhone1], [ReferrerPhone2], [ReferrerFax], [ReferrerAddressLine1], [ReferrerAddressLine2], [ReferrerProviderID], [ReferrerEmail], [ArgusEmailAddress], [ReferrerSecureMessagingProvider], [ReferralNetUserID], [MedicalObjectsUserID], [ReferrerInactive], [ReferralSourceGUID], [ReferrerTitleGUID] AS ReferrerTitleGUID, [ReferrerPostcodeGUID] AS ReferrerPostcodeGUID , [ReferrerATAPSCode] FROM [Referrers] WITH (NOLOCK) WHERE [ReferrerGUID] = @ReferrerGUID ", False)
            If cmReferrersSelect8.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect8, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
            Dim ReferrersSelect8 As IDataReader = cmReferrersSelect8.FetchData()
            If (CType(cmReferrersSelect8, Command).HasMoreRows) Then
                RcdFound120 = 1
                rowReferrers.Item("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect8, 0)
                rowReferrers.Item("ReferrerCreated") = dsDefault.Db.GetDateTime(ReferrersSelect8, 1)
                rowReferrers.Item("ReferrerFirstName") = dsDefault.Db.GetString(ReferrersSelect8, 2)
                rowReferrers.Item("ReferrerLastName") = dsDefault.Db.GetString(ReferrersSelect8, 3)
                rowReferrers.Item("ReferrerOrganisation") = dsDefault.Db.GetString(ReferrersSelect8, 4)
                rowReferrers.Item("ReferrerPhone1") = dsDefault.Db.GetString(ReferrersSelect8, 5)
                rowReferrers.Item("ReferrerPhone2") = dsDefault.Db.GetString(ReferrersSelect8, 6)
                rowReferrers.Item("ReferrerFax") = dsDefault.Db.GetString(ReferrersSelect8, 7)
                rowReferrers.Item("ReferrerAddressLine1") = dsDefault.Db.GetString(ReferrersSelect8, 8)
                rowReferrers.Item("ReferrerAddressLine2") = dsDefault.Db.GetString(ReferrersSelect8, 9)
                rowReferrers.Item("ReferrerProviderID") = dsDefault.Db.GetString(ReferrersSelect8, 10)
                rowReferrers.Item("ReferrerEmail") = dsDefault.Db.GetStringNE(ReferrersSelect8, 11)
                rowReferrers.Item("ArgusEmailAddress") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetStringNE(ReferrersSelect8, 12))
                rowReferrers.Item("ReferrerSecureMessagingProvider") = dsDefault.Db.GetString(ReferrersSelect8, 13)
                rowReferrers.Item("ReferralNetUserID") = dsDefault.Db.GetString(ReferrersSelect8, 14)
                rowReferrers.Item("MedicalObjectsUserID") = dsDefault.Db.GetString(ReferrersSelect8, 15)
                rowReferrers.Item("ReferrerInactive") = dsDefault.Db.GetBoolean(ReferrersSelect8, 16)
                rowReferrers.Item("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect8, 17)
                rowReferrers.Item("ReferrerTitleGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect8, 18)
                rowReferrers.Item("ReferrerPostcodeGUID") = dsDefault.Db.GetGuid(ReferrersSelect8, 19)
                rowReferrers.Item("ReferrerATAPSCode") = dsDefault.Db.GetString(ReferrersSelect8, 20)
                ' Gx_mode is switched to Select only while LoadReferrers runs and is then restored
                ' from sMode120, so a caller in the middle of a save keeps its mode.
                sMode120 = Gx_mode
                Gx_mode = StatementType.Select
                LoadReferrers()
                Gx_mode = sMode120
            Else
                'Object not found. 
                RcdFound120 = 0

            End If
            ReferrersSelect8.Close()
        End Sub

        ''' <remarks>Implements optimistic concurrency control (a.k.a. optimistic locking).</remarks>
        Private Sub CheckOptimisticConcurrencyReferrers()
            ' Only non-insert modes are compared. The SELECT uses UPDLOCK so that, inside Update's
            ' transaction, the row stays locked against other writers from this comparison until
            ' commit or rollback, covering the write that follows.
            If Gx_mode <> StatementType.Insert Then

                Dim cmReferrersSelect9 As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferrerGUID], [ReferrerCreated], [ReferrerFirstName], [ReferrerLastName], [ReferrerOrganisation], [ReferrerPhone1], [ReferrerPhone2], [ReferrerFax], [ReferrerAddressLine1], [ReferrerAddressLine2], [ReferrerProviderID], [ReferrerEmail], [ArgusEmailAddress], [ReferrerSecureMessagingProvider], [ReferralNetUserID], [MedicalObjectsUserID], [ReferrerInactive], [ReferralSourceGUID], [ReferrerTitleGUID] AS ReferrerTitleGUID, [ReferrerPostcodeGUID] AS ReferrerPostcodeGUID , [ReferrerATAPSCode] FROM [Referrers] WITH (UPDLOCK) WHERE [ReferrerGUID] = @ReferrerGUID ", False)
                If cmReferrersSelect9.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
                End If
                CType(cmReferrersSelect9, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
                Dim ReferrersSelect9 As IDataReader = cmReferrersSelect9.FetchData()
                ' A lock reported by the command is surfaced as ReferrersDataLockedException, with
                ' the lock resource message and the table name.
                If CType(cmReferrersSelect9, Command).Locked Then
                    ReferrersSelect9.Close()
                    Throw New ReferrersDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Referrers")))
                End If
                ' Accumulates mismatches across the comparison groups. Each later group runs only
                ' while nothing has differed yet.
                _Condition = False

                ' A missing row counts as a change, so updating or deleting a referrer that has
                ' since been removed fails with ReferrersDataChangedException. For example, if
                ' ReferrerPhone1 was edited elsewhere after this data set was filled, the
                ' comparison at the end of this line differs and the row is rejected.
                If Not CType(cmReferrersSelect9, Command).HasMoreRows OrElse Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__ReferrerCreatedOriginal, dsDefault.Db.GetDateTime(ReferrersSelect9, 1)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerFirstNameOriginal, dsDefault.Db.GetString(ReferrersSelect9, 2)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerLastNameOriginal, dsDefault.Db.GetString(ReferrersSelect9, 3)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerOrganisationOriginal, dsDefault.Db.GetString(ReferrersSelect9, 4)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerPhone1Original, dsDefault.Db.GetString(ReferrersSelect9, 5)) = False Then
                    _Condition = True
                End If
                If _Condition = False Then
                    If StringUtil.ObjectStringEquals(m__ReferrerPhone2Original, dsDefault.Db.GetString(ReferrersSelect9, 6)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerFaxOriginal, dsDefault.Db.GetString(ReferrersSelect9, 7)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerAddressLine1Original, dsDefault.Db.GetString(ReferrersSelect9, 8)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerAddressLine2Original, dsDefault.Db.GetString(ReferrersSelect9, 9)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerProviderIDOriginal, dsDefault.Db.GetString(ReferrersSelect9, 10)) = False Then
                        _Condition = True
                    End If
                End If
                If _Condition = False Then
                    ' ArgusEmailAddress is right-trimmed before comparing, the same way it is
                    ' trimmed when loaded, so trailing blanks in the stored value do not register
                    ' as a change.
                    If StringUtil.ObjectStringEquals(m__ReferrerEmailOriginal, dsDefault.Db.GetStringNE(ReferrersSelect9, 11)) = False OrElse StringUtil.ObjectStringEquals(m__ArgusEmailAddressOriginal, StringUtil.ObjectStringRightTrim(dsDefault.Db.GetStringNE(ReferrersSelect9, 12))) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerSecureMessagingProviderOriginal, dsDefault.Db.GetString(ReferrersSelect9, 13)) = False OrElse StringUtil.ObjectStringEquals(m__ReferralNetUserIDOriginal, dsDefault.Db.GetString(ReferrersSelect9, 14)) = False OrElse StringUtil.ObjectStringEquals(m__MedicalObjectsUserIDOriginal, dsDefault.Db.GetString(ReferrersSelect9, 15)) = False Then
                        _Condition = True
                    End If
                End If
                ' Last group, which also folds in _Condition. Any difference closes the reader and
                ' throws ReferrersDataChangedException, and Update then rolls back.
                If _Condition OrElse m__ReferrerInactiveOriginal.Equals(dsDefault.Db.GetBoolean(ReferrersSelect9, 16)) = False OrElse m__ReferralSourceGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(ReferrersSelect9, 17)) = False OrElse m__ReferrerTitleGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(ReferrersSelect9, 18)) = False OrElse m__ReferrerPostcodeGUIDOriginal.Equals(dsDefault.Db.GetGuid(ReferrersSelect9, 19)) = False OrElse StringUtil.ObjectStringEquals(m__ReferrerATAPSCodeOriginal, dsDefault.Db.GetString(ReferrersSelect9, 20)) = False Then
                    ReferrersSelect9.Close()
                    Throw New ReferrersDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Referrers")))
                End If
                ReferrersSelect9.Close()
            End If
        End Sub

        ''' <summary>
        ''' Handles the insert of a new row into the database.
        ''' </summary>
        Private Sub InsertReferrers()
            ' Execute check record to only allow one record with the same key
            CheckOptimisticConcurrencyReferrers()
            ' Execute extended data validation before inserting the record.
            CheckExtendedTableReferrers()
            ' Execute trigger procedure before the insert command has been sent to the database.
            AfterConfirmReferrers()

            ' Built after ReferrersUpdating handlers have seen the row, so any values they set on
            ' it are the ones bound below and written.
            Dim cmReferrersInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerCreated], [ReferrerFirstName], [ReferrerLastName], [ReferrerOrganisation], [ReferrerPhone1], [ReferrerPhone2], [ReferrerFax], [ReferrerAddressLine1], [ReferrerAddressLine2], [ReferrerProviderID], [ReferrerEmail], [ArgusEmailAddress], [ReferrerSecureMessagingProvider], [ReferralNetUserID], [MedicalObjectsUserID], [ReferrerInactive], [ReferralSourceGUID], [ReferrerTitleGUID], [ReferrerPostcodeGUID], [ReferrerATAPSCode]) VALUES (@ReferrerGUID, @ReferrerCreated, @ReferrerFirstName, @ReferrerLastName, @ReferrerOrganisation, @ReferrerPhone1, @ReferrerPhone2, @ReferrerFax, @ReferrerAddressLine1, @ReferrerAddressLine2, @ReferrerProviderID, @ReferrerEmail, @ArgusEmailAddress, @ReferrerSecureMessagingProvider, @ReferralNetUserID, @MedicalObjectsUserID, @ReferrerInactive, @ReferralSourceGUID, @ReferrerTitleGUID, @ReferrerPostcodeGUID, @ReferrerATAPSCode)", False)
            ' Parameters are added in column-list order. The SetParameter indexes below rely on
            ' that order: 0 is @ReferrerGUID and 20 is @ReferrerATAPSCode.
            If cmReferrersInsert.IDbCommand.Parameters.Count = 0 Then
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerCreated", DbType.DateTime))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerFirstName", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerLastName", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerOrganisation", DbType.AnsiString, 100))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPhone1", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPhone2", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerFax", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerAddressLine1", DbType.AnsiString, 100))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerAddressLine2", DbType.AnsiString, 100))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerProviderID", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerEmail", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ArgusEmailAddress", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerSecureMessagingProvider", DbType.AnsiString, 1))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralNetUserID", DbType.AnsiString, 100))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalObjectsUserID", DbType.AnsiString, 50))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerInactive", DbType.Boolean))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
                cmReferrersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerATAPSCode", DbType.AnsiString, 50))
            End If
            ' ForeignKeyNotFound and DuplicateKey are added to the command's ErrorMask before
            ' execution; the DupKey and ForeignKeyError properties are then tested right after
            ' ExecuteStmt.
            CType(cmReferrersInsert, Command).ErrorMask = CType(cmReferrersInsert, Command).ErrorMask Or ErrorMask.ForeignKeyNotFound
            CType(cmReferrersInsert, Command).ErrorMask = CType(cmReferrersInsert, Command).ErrorMask Or ErrorMask.DuplicateKey
            CType(cmReferrersInsert, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
            CType(cmReferrersInsert, Command).SetParameterDateTimeObject(1, rowReferrers.Item("ReferrerCreated"))
            CType(cmReferrersInsert, Command).SetParameter(2, rowReferrers.Item("ReferrerFirstName"))
            CType(cmReferrersInsert, Command).SetParameter(3, rowReferrers.Item("ReferrerLastName"))
            CType(cmReferrersInsert, Command).SetParameter(4, rowReferrers.Item("ReferrerOrganisation"))
            CType(cmReferrersInsert, Command).SetParameter(5, rowReferrers.Item("ReferrerPhone1"))
            CType(cmReferrersInsert, Command).SetParameter(6, rowReferrers.Item("ReferrerPhone2"))
            CType(cmReferrersInsert, Command).SetParameter(7, rowReferrers.Item("ReferrerFax"))
            CType(cmReferrersInsert, Command).SetParameter(8, rowReferrers.Item("ReferrerAddressLine1"))
            CType(cmReferrersInsert, Command).SetParameter(9, rowReferrers.Item("ReferrerAddressLine2"))
            CType(cmReferrersInsert, Command).SetParameter(10, rowReferrers.Item("ReferrerProviderID"))
            CType(cmReferrersInsert, Command).SetParameterString(11, rowReferrers.Item("ReferrerEmail"))
            ' Right-trimmed before writing, matching the trimming applied on load and in the
            ' concurrency comparison.
            CType(cmReferrersInsert, Command).SetParameterString(12, StringUtil.ObjectStringRightTrim(rowReferrers.Item("ArgusEmailAddress")))
            CType(cmReferrersInsert, Command).SetParameter(13, rowReferrers.Item("ReferrerSecureMessagingProvider"))
            CType(cmReferrersInsert, Command).SetParameter(14, rowReferrers.Item("ReferralNetUserID"))
            CType(cmReferrersInsert, Command).SetParameter(15, rowReferrers.Item("MedicalObjectsUserID"))
            CType(cmReferrersInsert, Command).SetParameter(16, rowReferrers.Item("ReferrerInactive"))
            CType(cmReferrersInsert, Command).SetParameterGuid(17, rowReferrers.Item("ReferralSourceGUID"))
            CType(cmReferrersInsert, Command).SetParameterGuid(18, rowReferrers.Item("ReferrerTitleGUID"))
            CType(cmReferrersInsert, Command).SetParameter(19, rowReferrers.Item("ReferrerPostcodeGUID"))
            CType(cmReferrersInsert, Command).SetParameter(20, rowReferrers.Item("ReferrerATAPSCode"))
            cmReferrersInsert.ExecuteStmt()
            ' A duplicate key, such as a ReferrerGUID already in the table, ends the insert with
            ' ReferrersDuplicateKeyException before the foreign-key test is reached.
            If cmReferrersInsert.DupKey Then
                Throw New ReferrersDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            ' CheckIntegrityErrorsReferrers throws in every path, so a foreign-key failure stops
            ' here and ReferrersUpdated is not raised.
            If cmReferrersInsert.ForeignKeyError Then
                CheckIntegrityErrorsReferrers()
            End If

            ' Fires only after the statement ran without a duplicate or foreign-key error. The row
            ' is still inside Update's uncommitted transaction at this point.
            OnReferrersUpdated(New ReferrersEventArgs(rowReferrers, StatementType.Insert))

            ' Resets IsModified after each saved row.
            EndLevelReferrers()

        End Sub

        ''' <summary>
        ''' Handles the update of a row in the database.
        ''' </summary>
        Private Sub UpdateReferrers()

            ' Execute check record to only allow one record with the same key
            CheckOptimisticConcurrencyReferrers()
            ' Execute extended data validation before inserting the record.
            CheckExtendedTableReferrers()
            ' Execute trigger procedure before the update command has been sent to the database.
            AfterConfirmReferrers()

            ' The key is never changed: ReferrerGUID appears only in the WHERE clause, so its
            ' parameter is added last and bound at index 20.
            Dim cmReferrersUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [Referrers] SET [ReferrerCreated]=@ReferrerCreated, [ReferrerFirstName]=@ReferrerFirstName, [ReferrerLastName]=@ReferrerLastName, [ReferrerOrganisation]=@ReferrerOrganisation, [ReferrerPhone1]=@ReferrerPhone1, [ReferrerPhone2]=@ReferrerPhone2, [ReferrerFax]=@ReferrerFax, [ReferrerAddressLine1]=@ReferrerAddressLine1, [ReferrerAddressLine2]=@ReferrerAddressLine2, [ReferrerProviderID]=@ReferrerProviderID, [ReferrerEmail]=@ReferrerEmail, [ArgusEmailAddress]=@ArgusEmailAddress, [ReferrerSecureMessagingProvider]=@ReferrerSecureMessagingProvider, [ReferralNetUserID]=@ReferralNetUserID, [MedicalObjectsUserID]=@MedicalObjectsUserID, [ReferrerInactive]=@ReferrerInactive, [ReferralSourceGUID]=@ReferralSourceGUID, [ReferrerTitleGUID]=@ReferrerTitleGUID, [ReferrerPostcodeGUID]=@ReferrerPostcodeGUID, [ReferrerATAPSCode]=@ReferrerATAPSCode  WHERE [ReferrerGUID] = @ReferrerGUID", False)
            If cmReferrersUpdate.IDbCommand.Parameters.Count = 0 Then
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerCreated", DbType.DateTime))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerFirstName", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerLastName", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerOrganisation", DbType.AnsiString, 100))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPhone1", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPhone2", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerFax", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerAddressLine1", DbType.AnsiString, 100))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerAddressLine2", DbType.AnsiString, 100))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerProviderID", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerEmail", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ArgusEmailAddress", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerSecureMessagingProvider", DbType.AnsiString, 1))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralNetUserID", DbType.AnsiString, 100))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalObjectsUserID", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerInactive", DbType.Boolean))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerATAPSCode", DbType.AnsiString, 50))
                cmReferrersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            ' Only foreign-key errors are added to the ErrorMask for the update; DupKey is not
            ' tested afterwards.
            CType(cmReferrersUpdate, Command).ErrorMask = CType(cmReferrersUpdate, Command).ErrorMask Or ErrorMask.ForeignKeyNotFound
            CType(cmReferrersUpdate, Command).SetParameterDateTimeObject(0, rowReferrers.Item("ReferrerCreated"))
            CType(cmReferrersUpdate, Command).SetParameter(1, rowReferrers.Item("ReferrerFirstName"))
            CType(cmReferrersUpdate, Command).SetParameter(2, rowReferrers.Item("ReferrerLastName"))
            CType(cmReferrersUpdate, Command).SetParameter(3, rowReferrers.Item("ReferrerOrganisation"))
            CType(cmReferrersUpdate, Command).SetParameter(4, rowReferrers.Item("ReferrerPhone1"))
            CType(cmReferrersUpdate, Command).SetParameter(5, rowReferrers.Item("ReferrerPhone2"))
            CType(cmReferrersUpdate, Command).SetParameter(6, rowReferrers.Item("ReferrerFax"))
            CType(cmReferrersUpdate, Command).SetParameter(7, rowReferrers.Item("ReferrerAddressLine1"))
            CType(cmReferrersUpdate, Command).SetParameter(8, rowReferrers.Item("ReferrerAddressLine2"))
            CType(cmReferrersUpdate, Command).SetParameter(9, rowReferrers.Item("ReferrerProviderID"))
            CType(cmReferrersUpdate, Command).SetParameterString(10, rowReferrers.Item("ReferrerEmail"))
            CType(cmReferrersUpdate, Command).SetParameterString(11, StringUtil.ObjectStringRightTrim(rowReferrers.Item("ArgusEmailAddress")))
            CType(cmReferrersUpdate, Command).SetParameter(12, rowReferrers.Item("ReferrerSecureMessagingProvider"))
            CType(cmReferrersUpdate, Command).SetParameter(13, rowReferrers.Item("ReferralNetUserID"))
            CType(cmReferrersUpdate, Command).SetParameter(14, rowReferrers.Item("MedicalObjectsUserID"))
            CType(cmReferrersUpdate, Command).SetParameter(15, rowReferrers.Item("ReferrerInactive"))
            CType(cmReferrersUpdate, Command).SetParameterGuid(16, rowReferrers.Item("ReferralSourceGUID"))
            CType(cmReferrersUpdate, Command).SetParameterGuid(17, rowReferrers.Item("ReferrerTitleGUID"))
            CType(cmReferrersUpdate, Command).SetParameter(18, rowReferrers.Item("ReferrerPostcodeGUID"))
            CType(cmReferrersUpdate, Command).SetParameter(19, rowReferrers.Item("ReferrerATAPSCode"))
            CType(cmReferrersUpdate, Command).SetParameterGuid(20, rowReferrers.Item("ReferrerGUID"))
            cmReferrersUpdate.ExecuteStmt()
            ' As with insert, a foreign-key error always ends in an exception from
            ' CheckIntegrityErrorsReferrers.
            If cmReferrersUpdate.ForeignKeyError Then
                CheckIntegrityErrorsReferrers()
            End If

            ' Handlers receive StatementType.Update here, while ReferrersUpdating received Gx_mode
            ' as set from the row state.
            OnReferrersUpdated(New ReferrersEventArgs(rowReferrers, StatementType.Update))

            EndLevelReferrers()

        End Sub

        ''' <remarks>
        '''   Sets the current update mode to Delete, checks for optimistic concurrency,
        '''   loads the related lookup values and deletes the row.
        ''' </remarks>
        Private Sub Delete()

            ' Sets the update mode to Delete.
            Gx_mode = StatementType.Delete
            ' Execute check record to only allow one record with the same key.
            CheckOptimisticConcurrencyReferrers()
            ' Load information if the row is about to be deleted by afterconfirm triggers
            OnDeleteControlsReferrers()
            ' Execute trigger procedure before the delete command has been sent to the database.
            AfterConfirmReferrers()

            ' Only the key is bound. The concurrency check above has already confirmed that the
            ' stored row still matches the original values.
            Dim cmReferrersDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Referrers]  WHERE [ReferrerGUID] = @ReferrerGUID", False)
            If cmReferrersDelete.IDbCommand.Parameters.Count = 0 Then
                cmReferrersDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            ' A foreign-key error here means another table still refers to this referrer;
            ' CheckDeleteErrorsReferrers looks for the Referral case.
            CType(cmReferrersDelete, Command).ErrorMask = CType(cmReferrersDelete, Command).ErrorMask Or ErrorMask.ForeignKeyNotFound
            CType(cmReferrersDelete, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
            cmReferrersDelete.ExecuteStmt()
            ' When no Referral row is found, CheckDeleteErrorsReferrers returns normally and the
            ' delete goes on to raise ReferrersUpdated.
            If cmReferrersDelete.ForeignKeyError Then
                CheckDeleteErrorsReferrers()
            End If

            OnReferrersUpdated(New ReferrersEventArgs(rowReferrers, StatementType.Delete))

            ' Called on the row object from ReadRowReferrers, the copy built from the original
            ' version, after the database delete succeeded.
            rowReferrers.Delete()

            ' Gx_mode is saved and restored around EndLevelReferrers, so it is Delete while that
            ' runs and unchanged afterwards.
            sMode120 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelReferrers()
            Gx_mode = sMode120

        End Sub

        ''' <summary>
        '''   Reads all Component and Component structure tables from
        '''   the database for the supplied row. This is done just before
        '''   a row is deleted so the user can get values from these tables
        '''   while deleting the row.
        ''' </summary>
        Private Sub OnDeleteControlsReferrers()
            'Load structure Referrers from table Titles
            If Not rowReferrers.IsReferrerTitleGUIDNull AndAlso Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                ' Same title, postcode and state lookups as LoadReferrers, run on the copied
                ' deleted row so ReferrersUpdating handlers for a delete can read the descriptive
                ' columns. Missing lookup rows are tolerated here and raise no exception.
                Dim cmReferrersOnDeleteControls1 As ReadWriteCommand = connDefault.GetCommand("SELECT [Title] AS ReferrerTitleDescription FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ReferrerTitleGUID ", False)
                If cmReferrersOnDeleteControls1.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersOnDeleteControls1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
                End If
                CType(cmReferrersOnDeleteControls1, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
                Dim ReferrersOnDeleteControls1 As IDataReader = cmReferrersOnDeleteControls1.FetchData()
                If (CType(cmReferrersOnDeleteControls1, Command).HasMoreRows) Then
                    rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(ReferrersOnDeleteControls1, 0)
                End If
                ReferrersOnDeleteControls1.Close()
            Else
                rowReferrers.Item("ReferrerTitleDescription") = System.Convert.DBNull
            End If

            If (Not rowReferrers.IsReferrerTitleDescriptionNull AndAlso Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If

            If (Not rowReferrers.IsReferrerLastNameNull AndAlso Not rowReferrers.IsReferrerFirstNameNull) Then
                rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
            End If

            If (Not rowReferrers.IsReferrerFirstNameNull AndAlso Not rowReferrers.IsReferrerLastNameNull) Then
                rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
            End If
            'Load structure Referrers from table Postcode
            If Not rowReferrers.IsReferrerPostcodeGUIDNull Then

                ' Postcode again comes before state, because it supplies ReferrerStateID for the
                ' StateRegion lookup.
                Dim cmReferrersOnDeleteControls2 As ReadWriteCommand = connDefault.GetCommand("SELECT [Suburb] AS ReferrerSuburb, [Postcode] AS ReferrerPostcode, [StateID] AS ReferrerStateID FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @ReferrerPostcodeGUID ", False)
                If cmReferrersOnDeleteControls2.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersOnDeleteControls2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
                End If
                CType(cmReferrersOnDeleteControls2, Command).SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
                Dim ReferrersOnDeleteControls2 As IDataReader = cmReferrersOnDeleteControls2.FetchData()
                If (CType(cmReferrersOnDeleteControls2, Command).HasMoreRows) Then
                    rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(ReferrersOnDeleteControls2, 0)
                    rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(ReferrersOnDeleteControls2, 1)
                    rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(ReferrersOnDeleteControls2, 2)
                End If
                ReferrersOnDeleteControls2.Close()

            Else
                rowReferrers.Item("ReferrerSuburb") = System.Convert.DBNull
                rowReferrers.Item("ReferrerPostcode") = System.Convert.DBNull
                rowReferrers.Item("ReferrerStateID") = System.Convert.DBNull
            End If
            'Load structure Referrers from table StateRegion
            If Not rowReferrers.IsReferrerStateIDNull Then

                ' Clears nothing when the state row is missing; ReferrerStateRegion is reset only
                ' when ReferrerStateID itself is null.
                Dim cmReferrersOnDeleteControls3 As ReadWriteCommand = connDefault.GetCommand("SELECT [StateRegion] AS ReferrerStateRegion FROM [StateRegion] WITH (NOLOCK) WHERE [StateID] = @ReferrerStateID ", False)
                If cmReferrersOnDeleteControls3.IDbCommand.Parameters.Count = 0 Then
                    cmReferrersOnDeleteControls3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerStateID", DbType.Int32))
                End If
                CType(cmReferrersOnDeleteControls3, Command).SetParameter(0, rowReferrers.Item("ReferrerStateID"))
                Dim ReferrersOnDeleteControls3 As IDataReader = cmReferrersOnDeleteControls3.FetchData()
                If (CType(cmReferrersOnDeleteControls3, Command).HasMoreRows) Then
                    rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(ReferrersOnDeleteControls3, 0)
                End If
                ReferrersOnDeleteControls3.Close()

            Else
                rowReferrers.Item("ReferrerStateRegion") = System.Convert.DBNull
            End If
        End Sub

        ''' <summary>
        '''   Determines whether a row can be deleted in the database since all
        '''   key columns have valid values.
        ''' </summary>
        ''' <remarks>Checks if referenced or related data still exists in the database.</remarks>
        Private Sub CheckDeleteErrorsReferrers()
            'Find which of the related rows that still exists in the database and build a error message from resources.
            Dim cmReferrersCheckDeleteErrorsReferrers As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ReferralGUID] FROM [Referral] WITH (NOLOCK) WHERE [ReferrerGUID] = @ReferrerGUID ", False)
            If cmReferrersCheckDeleteErrorsReferrers.IDbCommand.Parameters.Count = 0 Then
                cmReferrersCheckDeleteErrorsReferrers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            CType(cmReferrersCheckDeleteErrorsReferrers, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
            Dim ReferrersCheckDeleteErrorsReferrers As IDataReader = cmReferrersCheckDeleteErrorsReferrers.FetchData()
            ' TOP 1 is enough because only existence matters. A match throws
            ' ReferralInvalidDeleteException with the del message naming Referral.
            If CType(cmReferrersCheckDeleteErrorsReferrers, Command).HasMoreRows Then
                'Row is found and that means the row was not deleted from the database.
                ReferrersCheckDeleteErrorsReferrers.Close()
                Throw New ReferralInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referral"))
            End If
            ReferrersCheckDeleteErrorsReferrers.Close()
        End Sub

        ''' <summary>
        ''' IsModified is reset here once per saved row, and also in Initialize.
        ''' </summary>
        Private Sub EndLevelReferrers()
            IsModified = 0
        End Sub

#End Region

#Region "Scan methods. Methods for loading multiple rows in a paged cursor."

        ''' <summary>
        ''' Builds one of three SELECT forms over the joined tables filtered by ReferrerGUID, binds
        ''' the key from rowReferrers, opens the shared scan reader and hands it to
        ''' LoadDataReferrers.
        ''' </summary>
        Private Sub ScanByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferrerGUID] = @ReferrerGUID"
            ' A maxRows below 0 means unlimited; startRow is then ignored and the plain query
            ' below is used.
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    ' First page: TOP maxRows, so maxRows 0 returns no rows. The number is an
                    ' Integer turned into text with ToString, so only digits enter the SQL here.
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString120 + "  FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID]"
                Else
                    ' Later pages number rows with ROW_NUMBER over the same ORDER BY and keep
                    ' positions startRow+1 to startRow+maxRows; for startRow 40 and maxRows 20
                    ' that is BETWEEN 41 AND 60. The extra DK_PAGENUM column follows ordinal 25
                    ' and is not read.
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString120 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferrerGUID] ) AS DK_PAGENUM   FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                ' Unlimited form, returning every matching row ordered by ReferrerGUID. For
                ' example, startRow 50 with maxRows -1 still starts at the first row.
                scmdbuf = "SELECT " + m_SelectString120 + " FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID] "
            End If
            ' The command and reader fields are shared by all scans and by ScanNextReferrers and
            ' ScanEndReferrers, so only one scan can be open at a time on an instance.
            cmReferrersSelect7 = connDefault.GetCommand(scmdbuf, False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect7, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
            ReferrersSelect7 = cmReferrersSelect7.FetchData()
            ' Cleared so that ScanLoadReferrers sets it to 1 only when the reader has a current
            ' row.
            RcdFound120 = 0
            ' Copies the first result row, if any, into the key-carrier rowReferrers.
            ScanLoadReferrers()
            ' Passing maxRows lets the row loop stop at the same limit the SQL applies.
            LoadDataReferrers(maxRows)
        End Sub

        ''' <summary>
        ''' Same three query forms as ScanByReferrerGUID, filtered by ReferralSourceGUID. Several
        ''' rows can match, and they come back ordered by ReferrerGUID.
        ''' </summary>
        Private Sub ScanByReferralSourceGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferralSourceGUID] = @ReferralSourceGUID"
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString120 + "  FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString120 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferrerGUID] ) AS DK_PAGENUM   FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString120 + " FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID] "
            End If
            cmReferrersSelect7 = connDefault.GetCommand(scmdbuf, False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect7, Command).SetParameterGuid(0, rowReferrers.Item("ReferralSourceGUID"))
            ReferrersSelect7 = cmReferrersSelect7.FetchData()
            RcdFound120 = 0
            ScanLoadReferrers()
            LoadDataReferrers(maxRows)
        End Sub

        ''' <summary>
        ''' Same three query forms, filtered by ReferrerTitleGUID and bound from the key-carrier
        ''' row.
        ''' </summary>
        Private Sub ScanByReferrerTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferrerTitleGUID] = @ReferrerTitleGUID"
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString120 + "  FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString120 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferrerGUID] ) AS DK_PAGENUM   FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString120 + " FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID] "
            End If
            cmReferrersSelect7 = connDefault.GetCommand(scmdbuf, False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect7, Command).SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
            ReferrersSelect7 = cmReferrersSelect7.FetchData()
            RcdFound120 = 0
            ScanLoadReferrers()
            LoadDataReferrers(maxRows)
        End Sub

        ''' <summary>
        ''' Same three query forms, filtered by ReferrerPostcodeGUID and bound from the key-carrier
        ''' row.
        ''' </summary>
        Private Sub ScanByReferrerPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferrerPostcodeGUID] = @ReferrerPostcodeGUID"
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString120 + "  FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString120 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferrerGUID] ) AS DK_PAGENUM   FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString120 + " FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID] "
            End If
            cmReferrersSelect7 = connDefault.GetCommand(scmdbuf, False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then
                cmReferrersSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
            End If
            CType(cmReferrersSelect7, Command).SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
            ReferrersSelect7 = cmReferrersSelect7.FetchData()
            RcdFound120 = 0
            ScanLoadReferrers()
            LoadDataReferrers(maxRows)
        End Sub

        ''' <summary>
        ''' Unfiltered scan used by Fill and FillPage. With an empty m_WhereString, the three SQL
        ''' forms cover the whole table, and no parameter is bound.
        ''' </summary>
        Private Sub ScanStartReferrers(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString120 + "  FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString120 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferrerGUID] ) AS DK_PAGENUM   FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString120 + " FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID])" + m_WhereString + " ORDER BY TM1.[ReferrerGUID] "
            End If
            cmReferrersSelect7 = connDefault.GetCommand(scmdbuf, False)
            ReferrersSelect7 = cmReferrersSelect7.FetchData()
            RcdFound120 = 0
            ScanLoadReferrers()
            LoadDataReferrers(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the shared reader, and Read's result becomes HasMoreRows, which
        ''' ScanLoadReferrers tests. At the end of the reader, RcdFound120 stays 0, which ends
        ''' LoadDataReferrers' loop.
        ''' </summary>
        Private Sub ScanNextReferrers()
            CType(cmReferrersSelect7, Command).HasMoreRows = ReferrersSelect7.Read()
            RcdFound120 = 0
            ScanLoadReferrers()
        End Sub

        ''' <summary>
        ''' Copies the reader's current row into rowReferrers by ordinal, following
        ''' m_SelectString120. With no current row, nothing is written and RcdFound120 keeps the
        ''' value the caller set.
        ''' </summary>
        Private Sub ScanLoadReferrers()
            ' Mode is set to Select for every call, whether or not a row is present.
            Gx_mode = StatementType.Select
            If (CType(cmReferrersSelect7, Command).HasMoreRows) Then
                RcdFound120 = 1
                rowReferrers.Item("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect7, 0)
                rowReferrers.Item("ReferrerCreated") = dsDefault.Db.GetDateTime(ReferrersSelect7, 1)
                ' Ordinals 2, 12, 13, 14 and 24 come from the left joins and are NULL in the query
                ' result when the referrer has no title or postcode.
                rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(ReferrersSelect7, 2)
                rowReferrers.Item("ReferrerFirstName") = dsDefault.Db.GetString(ReferrersSelect7, 3)
                rowReferrers.Item("ReferrerLastName") = dsDefault.Db.GetString(ReferrersSelect7, 4)
                rowReferrers.Item("ReferrerOrganisation") = dsDefault.Db.GetString(ReferrersSelect7, 5)
                rowReferrers.Item("ReferrerPhone1") = dsDefault.Db.GetString(ReferrersSelect7, 6)
                rowReferrers.Item("ReferrerPhone2") = dsDefault.Db.GetString(ReferrersSelect7, 7)
                rowReferrers.Item("ReferrerFax") = dsDefault.Db.GetString(ReferrersSelect7, 8)
                rowReferrers.Item("ReferrerAddressLine1") = dsDefault.Db.GetString(ReferrersSelect7, 9)
                rowReferrers.Item("ReferrerAddressLine2") = dsDefault.Db.GetString(ReferrersSelect7, 10)
                rowReferrers.Item("ReferrerProviderID") = dsDefault.Db.GetString(ReferrersSelect7, 11)
                rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(ReferrersSelect7, 12)
                rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(ReferrersSelect7, 13)
                rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(ReferrersSelect7, 14)
                rowReferrers.Item("ReferrerEmail") = dsDefault.Db.GetStringNE(ReferrersSelect7, 15)
                rowReferrers.Item("ArgusEmailAddress") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetStringNE(ReferrersSelect7, 16))
                rowReferrers.Item("ReferrerSecureMessagingProvider") = dsDefault.Db.GetString(ReferrersSelect7, 17)
                rowReferrers.Item("ReferralNetUserID") = dsDefault.Db.GetString(ReferrersSelect7, 18)
                rowReferrers.Item("MedicalObjectsUserID") = dsDefault.Db.GetString(ReferrersSelect7, 19)
                rowReferrers.Item("ReferrerInactive") = dsDefault.Db.GetBoolean(ReferrersSelect7, 20)
                rowReferrers.Item("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect7, 21)
                rowReferrers.Item("ReferrerTitleGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect7, 22)
                rowReferrers.Item("ReferrerPostcodeGUID") = dsDefault.Db.GetGuid(ReferrersSelect7, 23)
                rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(ReferrersSelect7, 24)
                rowReferrers.Item("ReferrerATAPSCode") = dsDefault.Db.GetString(ReferrersSelect7, 25)
            End If
        End Sub

        ''' <summary>
        ''' Closes the shared reader once LoadDataReferrers has finished with it.
        ''' </summary>
        Private Sub ScanEndReferrers()
            ReferrersSelect7.Close()
        End Sub

#End Region

        ''' <remarks>AfterConfirmReferrers() is called before an insert, update or delete statement is executed.</remarks>
        Private Sub AfterConfirmReferrers()
            ' Raised with the current Gx_mode before each write statement is built, so handlers
            ' get the row while their changes can still affect what is written.
            OnReferrersUpdating(New ReferrersEventArgs(rowReferrers, Gx_mode))
        End Sub

        ''' <summary>
        ''' The new row stays detached until AddRowReferrers adds it, so the row left over after the
        ''' last scan step never enters the table.
        ''' </summary>
        Private Sub CreateNewRowReferrers()
            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
        End Sub

        ''' <summary>
        ''' Loads into the current ReferrersSet through the unfiltered scan, first creating the row
        ''' that ScanLoadReferrers fills.
        ''' </summary>
        Private Sub LoadChildReferrers(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowReferrers()

            ' BeginLoadData suspends notifications, index maintenance and constraints for the bulk
            ' add, and EndLoadData turns them back on. The data set's EnforceConstraints flag is
            ' saved and put back afterwards.
            Dim savedEnforceConstraints As Boolean = ReferrersSet.EnforceConstraints
            ReferrersSet.Referrers.BeginLoadData()
            ScanStartReferrers(startRow, maxRows)
            ReferrersSet.Referrers.EndLoadData()
            ReferrersSet.EnforceConstraints = savedEnforceConstraints
        End Sub

        ''' <summary>
        ''' Drives the row loop for every scan. It reloads the current reader row, then repeats four
        ''' steps until the reader ends or rowcount reaches maxRows: count the row, derive its names
        ''' and add it, start a fresh row, and advance the reader.
        ''' </summary>
        Private Sub LoadDataReferrers(ByVal maxRows As Integer)
            Dim rowcount As Integer = 0
            If RcdFound120 <> 0 Then
                ScanLoadReferrers()

                ' With maxRows -1, rowcount never equals it, so the loop runs to the end of the
                ' reader. With maxRows 10, it stops after the tenth row.
                While RcdFound120 <> 0 AndAlso rowcount <> maxRows
                    rowcount += 1
                    ' Adds the filled row to the table; the next lines then give the scan a new
                    ' detached row to write into.
                    LoadRowReferrers()
                    CreateNewRowReferrers()
                    ScanNextReferrers()
                End While

            End If

            ' The final ScanNextReferrers left RcdFound120 at 0, so it is set back to 1 when any
            ' row was added. For example, one matching key gives rowcount 1, and
            ' FillByReferrerGUID then reports True.
            If rowcount > 0 Then
                RcdFound120 = 1
            End If
            ScanEndReferrers()

            ' Points rowReferrers at the last row in the table instead of the detached row just
            ' created. When this scan added nothing, that is the last row the data set already
            ' held, if any.
            If (ReferrersSet.Referrers.Count > 0) Then
                rowReferrers = ReferrersSet.Referrers(ReferrersSet.Referrers.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Brackets the key scan with BeginLoadData and EndLoadData, restores EnforceConstraints,
        ''' and leaves rowReferrers on the table's last row.
        ''' </summary>
        Private Sub LoadByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim savedEnforceConstraints As Boolean = ReferrersSet.EnforceConstraints
            ReferrersSet.Referrers.BeginLoadData()
            ScanByReferrerGUID(startRow, maxRows)
            ReferrersSet.Referrers.EndLoadData()
            ReferrersSet.EnforceConstraints = savedEnforceConstraints

            If (ReferrersSet.Referrers.Count > 0) Then
                rowReferrers = ReferrersSet.Referrers(ReferrersSet.Referrers.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Same bracketing as LoadByReferrerGUID, applied to the postcode scan.
        ''' </summary>
        Private Sub LoadByReferrerPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim savedEnforceConstraints As Boolean = ReferrersSet.EnforceConstraints
            ReferrersSet.Referrers.BeginLoadData()
            ScanByReferrerPostcodeGUID(startRow, maxRows)
            ReferrersSet.Referrers.EndLoadData()
            ReferrersSet.EnforceConstraints = savedEnforceConstraints

            If (ReferrersSet.Referrers.Count > 0) Then
                rowReferrers = ReferrersSet.Referrers(ReferrersSet.Referrers.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Same bracketing as LoadByReferrerGUID, applied to the title scan.
        ''' </summary>
        Private Sub LoadByReferrerTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim savedEnforceConstraints As Boolean = ReferrersSet.EnforceConstraints
            ReferrersSet.Referrers.BeginLoadData()
            ScanByReferrerTitleGUID(startRow, maxRows)
            ReferrersSet.Referrers.EndLoadData()
            ReferrersSet.EnforceConstraints = savedEnforceConstraints

            If (ReferrersSet.Referrers.Count > 0) Then
                rowReferrers = ReferrersSet.Referrers(ReferrersSet.Referrers.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Same bracketing as LoadByReferrerGUID, applied to the referral source scan.
        ''' </summary>
        Private Sub LoadByReferralSourceGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim savedEnforceConstraints As Boolean = ReferrersSet.EnforceConstraints
            ReferrersSet.Referrers.BeginLoadData()
            ScanByReferralSourceGUID(startRow, maxRows)
            ReferrersSet.Referrers.EndLoadData()
            ReferrersSet.EnforceConstraints = savedEnforceConstraints

            If (ReferrersSet.Referrers.Count > 0) Then
                rowReferrers = ReferrersSet.Referrers(ReferrersSet.Referrers.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Adds the current row to the Referrers table; during BeginLoadData, constraints are not
        ''' checked per row.
        ''' </summary>
        Private Sub AddRowReferrers()
            ReferrersSet.Referrers.AddReferrersRow(rowReferrers)
        End Sub

#Region "Events: When a row in a table is updated or about to be updated"
        ''' <summary>
        ''' Raised after a row's INSERT, UPDATE or DELETE succeeded but before Update commits, so a
        ''' later failure can still roll that row back.
        ''' </summary>
        Public Event ReferrersUpdated As ReferrersUpdateEventHandler

        Private Sub OnReferrersUpdated(ByVal e As ReferrersEventArgs)
            ' ReferrersUpdatedEvent is the delegate field VB generates for this event; it is
            ' Nothing while no handler is attached.
            If Not (ReferrersUpdatedEvent Is Nothing) Then
                RaiseEvent ReferrersUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each write statement, from AfterConfirmReferrers. An exception thrown by a
        ''' handler reaches Update's Catch and rolls back the transaction.
        ''' </summary>
        Public Event ReferrersUpdating As ReferrersUpdateEventHandler

        Private Sub OnReferrersUpdating(ByVal e As ReferrersEventArgs)
            If Not (ReferrersUpdatingEvent Is Nothing) Then
                RaiseEvent ReferrersUpdating(Me, e)
            End If
        End Sub

        Public Delegate Sub ReferrersUpdateEventHandler(ByVal sender As Object, ByVal e As ReferrersEventArgs)
        ''' <summary>
        ''' Carries the adapter's own row object and the statement kind. Replacing Row in a handler
        ''' does not change which row the adapter writes. Changing values on the row during
        ''' ReferrersUpdating for an insert or update does change what is written.
        ''' </summary>
        Public Class ReferrersEventArgs : Inherits System.EventArgs
            Public Sub New(ByVal row As ReferrersDataSet.ReferrersRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Private m_statementType As StatementType
            Private m_dataRow As ReferrersDataSet.ReferrersRow

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ReferrersDataSet.ReferrersRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal value As ReferrersDataSet.ReferrersRow)
                    m_dataRow = value
                End Set
            End Property
        End Class

#End Region

#Region "Exceptions"

        ''' <summary>
        ''' Thrown by Fill(dataSet, referrerGUID) when no row has the key. Like the other nested
        ''' exceptions, it has the four usual constructors, with the protected one restoring state
        ''' during deserialization.
        ''' </summary>
        <Serializable()> _
        Public Class ReferrersNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckExtendedTableReferrers when a non-empty ReferrerTitleGUID has no Titles
        ''' row.
        ''' </summary>
        <Serializable()> _
        Public Class TitlesForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckExtendedTableReferrers when a non-empty ReferrerPostcodeGUID has no
        ''' Postcode row.
        ''' </summary>
        <Serializable()> _
        Public Class PostcodeForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckExtendedTableReferrers when the ReferrerStateID taken from the Postcode
        ''' row has no StateRegion row.
        ''' </summary>
        <Serializable()> _
        Public Class StateRegionForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown after an insert or update reports a foreign-key error and the non-empty
        ''' ReferralSourceGUID has no ReferralSource row.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralSourceForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Declared inside the adapter, so within this class the unqualified name refers to it
        ''' rather than to the Deklarit type it derives from. Handlers catching the Deklarit base
        ''' type still catch it. CheckIntegrityErrorsReferrers throws it for foreign-key errors not
        ''' traced to the referral source.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by the concurrency check when the command reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class ReferrersDataLockedException
            Inherits Deklarit.DataLockedException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the stored row is missing or differs from the original values captured by
        ''' ReadRowReferrers.
        ''' </summary>
        <Serializable()> _
        Public Class ReferrersDataChangedException
            Inherits Deklarit.DataChangedException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when an insert's ExecuteStmt reports a duplicate key.
        ''' </summary>
        <Serializable()> _
        Public Class ReferrersDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when a delete fails because a Referral row still refers to the referrer.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

#End Region

        ''' <summary>
        ''' Disposes the DataStore opened by InitializeMembers. The fill, count and update paths
        ''' reach it in a Finally block or just before Update's argument exception.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the per-call scratch state, so values from an earlier call on this instance do
        ''' not carry into the next. The original-value fields get new empty objects until
        ''' ReadRowReferrers fills them.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound120 = 0

            scmdbuf = ""
            recordCount = 0
            _Gxremove = False

            m__ReferrerCreatedOriginal = New [Object]()
            m__ReferrerFirstNameOriginal = New [Object]()
            m__ReferrerLastNameOriginal = New [Object]()
            m__ReferrerOrganisationOriginal = New [Object]()
            m__ReferrerPhone1Original = New [Object]()
            m__ReferrerPhone2Original = New [Object]()
            m__ReferrerFaxOriginal = New [Object]()
            m__ReferrerAddressLine1Original = New [Object]()
            m__ReferrerAddressLine2Original = New [Object]()
            m__ReferrerProviderIDOriginal = New [Object]()
            m__ReferrerEmailOriginal = New [Object]()
            m__ArgusEmailAddressOriginal = New [Object]()
            m__ReferrerSecureMessagingProviderOriginal = New [Object]()
            m__ReferralNetUserIDOriginal = New [Object]()
            m__MedicalObjectsUserIDOriginal = New [Object]()
            m__ReferrerInactiveOriginal = New [Object]()
            m__ReferralSourceGUIDOriginal = New [Object]()
            m__ReferrerTitleGUIDOriginal = New [Object]()
            m__ReferrerPostcodeGUIDOriginal = New [Object]()
            m__ReferrerATAPSCodeOriginal = New [Object]()
            _Condition = False

            IsModified = 0
            m_WhereString = ""

            ' Joins an ambient transaction stored in the thread's named data slot when none was
            ' set. A transaction set through the Transaction property takes precedence, and one
            ' picked up here stays on the instance for later calls.
            If Me.Transaction Is Nothing Then
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If

        End Sub

        ''' <summary>
        ''' Created in InitializeMembers and disposed in Cleanup on each call. It supplies the
        ''' connection, the parameters and the typed column readers through Db.
        ''' </summary>
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Connection for the current call, bound to daCurrentTransaction; Update begins, commits
        ''' and rolls back its transaction on it.
        ''' </summary>
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command and reader pairs 1 to 4 serve the four count queries and are reassigned on every
        ''' count call.
        ''' </summary>
        Private cmReferrersSelect1 As ReadWriteCommand
        Private ReferrersSelect1 As IDataReader
        Private cmReferrersSelect2 As ReadWriteCommand
        Private ReferrersSelect2 As IDataReader
        Private cmReferrersSelect3 As ReadWriteCommand
        Private ReferrersSelect3 As IDataReader
        Private cmReferrersSelect4 As ReadWriteCommand
        Private ReferrersSelect4 As IDataReader
        ''' <summary>
        ''' The one scan command and reader. A Scan method opens them, ScanNextReferrers advances
        ''' them and ScanEndReferrers closes them.
        ''' </summary>
        Private cmReferrersSelect7 As ReadWriteCommand
        Private ReferrersSelect7 As IDataReader
        ''' <summary>
        ''' Current statement kind. It is set from the row state in ReadRowReferrers, forced to
        ''' Delete in Delete and to Select while scanning or loading lookups, and passed to
        ''' ReferrersUpdating.
        ''' </summary>
        Private Gx_mode As StatementType
        ''' <summary>
        ''' Holds Gx_mode while GetByPrimaryKey and Delete temporarily override it.
        ''' </summary>
        Private sMode120 As StatementType
        ''' <summary>
        ''' 1 when the last scan or key read found a row, 0 otherwise; FillByReferrerGUID turns it
        ''' into its Boolean result.
        ''' </summary>
        Private RcdFound120 As Short
        ''' <summary>
        ''' Original column values of the row being saved. ReadRowReferrers captures them, and
        ''' CheckOptimisticConcurrencyReferrers compares them with the stored row.
        ''' </summary>
        Private m__ReferrerCreatedOriginal As [Object]
        Private m__ReferrerFirstNameOriginal As [Object]
        Private m__ReferrerLastNameOriginal As [Object]
        Private m__ReferrerOrganisationOriginal As [Object]
        Private m__ReferrerPhone1Original As [Object]
        Private m__ReferrerPhone2Original As [Object]
        Private m__ReferrerFaxOriginal As [Object]
        Private m__ReferrerAddressLine1Original As [Object]
        Private m__ReferrerAddressLine2Original As [Object]
        Private m__ReferrerProviderIDOriginal As [Object]
        Private m__ReferrerEmailOriginal As [Object]
        Private m__ArgusEmailAddressOriginal As [Object]
        Private m__ReferrerSecureMessagingProviderOriginal As [Object]
        Private m__ReferralNetUserIDOriginal As [Object]
        Private m__MedicalObjectsUserIDOriginal As [Object]
        Private m__ReferrerInactiveOriginal As [Object]
        Private m__ReferralSourceGUIDOriginal As [Object]
        Private m__ReferrerTitleGUIDOriginal As [Object]
        Private m__ReferrerPostcodeGUIDOriginal As [Object]
        Private m__ReferrerATAPSCodeOriginal As [Object]
        ''' <summary>
        ''' Scratch flag carrying a mismatch from one concurrency comparison group to the next.
        ''' </summary>
        Private _Condition As Boolean
        ''' <summary>
        ''' Reset to 0 by Initialize and, after each saved row, by EndLevelReferrers.
        ''' </summary>
        Private IsModified As Short
        ''' <summary>
        ''' Last count read by one of the GetInternalRecordCount methods.
        ''' </summary>
        Private recordCount As System.Int32
        ''' <summary>
        ''' SQL text of the current scan, which the Scan methods build from m_SelectString120 and
        ''' m_WhereString.
        ''' </summary>
        Private scmdbuf As System.String
        ''' <summary>
        ''' WHERE clause of the current scan with its parameter placeholder, or empty for the
        ''' unfiltered scan.
        ''' </summary>
        Private m_WhereString As System.String
        ''' <summary>
        ''' True when the row being saved is in the Deleted state, as set by ReadRowReferrers.
        ''' </summary>
        Private _Gxremove As Boolean

    End Class

End Namespace
