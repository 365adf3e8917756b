' Loads and saves rows of the Referrers table of a SQL Server Compact database into a typed
' ReferrersDataSet, using the DeKlarit DataStore, ReadWriteConnection and ReadWriteCommand types.
' Each public fill, count and Update call first runs InitializeMembers, then takes a connection
' bound to the current transaction, then ends with Cleanup, which disposes the DataStore. Reads
' run one joined SELECT and copy each reader row into the shared rowReferrers field, which is then
' appended to the table, with optional skipping and a row limit for paging. Update writes changed
' rows in one transaction: it looks up referenced rows before inserts and updates, checks
' dependent Referral rows when a delete fails, and raises ReferrersUpdating and ReferrersUpdated
' around each statement. Working row, readers, mode and found flag live in instance fields, so
' calls on one instance share that state.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Resources
Imports System.Threading

Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common

Imports DeKlarit.Data
Imports DeKlarit.Data.SqlServerCe

#Region " Classes Referrers DataAdapter "

Namespace MPBF.SQLCE
''' <summary>
''' Adapter for the Referrers table that satisfies both the standard IDataAdapter contract and
''' IReferrersDataAdapter; the untyped IDataAdapter members delegate to the typed ones where a
''' ReferrersDataSet is available.
''' </summary>
Public Class ReferrersDataAdapter
    Implements IDataAdapter, IReferrersDataAdapter

    ''' <summary>
    ''' Dataset being filled or saved. InitializeMembers sets it to a new empty ReferrersDataSet,
    ''' and every public method then replaces it with the caller's dataset before any row is created
    ''' or added.
    ''' </summary>
    Private ReferrersSet As ReferrersDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection on every call. When it is Nothing, Initialize
    ''' copies one from the thread data slot named by DeklaritTransaction.TransactionSlotName, and
    ''' it keeps that value for later calls on this instance.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Working row shared by the private helpers. During reads it is a detached new row that
    ''' carries the filter key, is overwritten by ScanLoadReferrers and is appended by
    ''' LoadRowReferrers. During Update it is the row being written, or a clone of its original
    ''' values when that row is Deleted.
    ''' </summary>
    Private rowReferrers As ReferrersDataSet.ReferrersRow
    ''' <summary>
    ''' Created on demand by GetFillParameters with a single ReferrerGUID parameter. When the caller
    ''' has given that parameter a value, Fill(ReferrersDataSet) loads just that referrer instead of
    ''' the whole table.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter()
#Region " DataStore & Command Decalarations "
    ''' <summary>
    ''' Created anew by each InitializeMembers and disposed by Cleanup, so it is valid only between
    ''' those two calls inside one public method.
    ''' </summary>
    Private dsDefault As DeKlarit.Data.DataStore
    ''' <summary>
    ''' Source of message formats looked up by key ("inex", "nulldset", "noupdate", "refinterror",
    ''' "del", "notnullempty"). resourceManagerTables supplies the table names that fill those
    ''' formats.
    ''' </summary>
    Private resourceManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    ''' <summary>
    ''' Connection taken from dsDefault for the current transaction. Every command in this class is
    ''' created from it, and Update begins, commits and rolls back its transaction on it.
    ''' </summary>
    Private connDefault As DeKlarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Select1 to Select4 hold the COUNT(*) commands and readers for the record-count methods. Each
    ''' reader is closed before its method returns.
    ''' </summary>
    Private cmReferrersSelect1 As DeKlarit.Data.ReadWriteCommand
    Private ReferrersSelect1 As IDataReader
    Private cmReferrersSelect2 As DeKlarit.Data.ReadWriteCommand
    Private ReferrersSelect2 As IDataReader
    Private cmReferrersSelect3 As DeKlarit.Data.ReadWriteCommand
    Private ReferrersSelect3 As IDataReader
    Private cmReferrersSelect4 As DeKlarit.Data.ReadWriteCommand
    Private ReferrersSelect4 As IDataReader
    ''' <summary>
    ''' Command and reader of the scan in progress. The Scan* methods open them, ScanNextReferrers
    ''' and SkipNextReferrers advance them, ScanLoadReferrers reads from them and ScanEndReferrers
    ''' closes the reader.
    ''' </summary>
    Private cmReferrersSelect6 As DeKlarit.Data.ReadWriteCommand
    Private ReferrersSelect6 As IDataReader
#End Region
#Region " GeneXus Variables "
    ''' <summary>
    ''' Statement type of the write in progress. It is passed to ReferrersUpdating handlers through
    ''' AfterConfirmReferrers. sMode120 saves it while it is switched for a while to Select or
    ''' Delete.
    ''' </summary>
    Private Gx_mode As StatementType
    Private sMode120 As StatementType
    ''' <summary>
    ''' 1 when the last read produced a row, 0 when it did not. LoadDataReferrers loops on it, and
    ''' FillByReferrerGUID turns it into its Boolean result after Cleanup.
    ''' </summary>
    Private RcdFound120 As Short
	''' <summary>
	''' Reset to 0 by Initialize and by EndLevelReferrers after each written row.
	''' </summary>
	Private IsModified As Short
    ''' <summary>
    ''' Column list for every scan. The aliases TM1, T2, T3 and T4 must match the joins built in the
    ''' Scan* methods. The column order fixes the ordinals that ScanLoadReferrers reads, from 0 for
    ''' ReferrerGUID to 25 for ReferrerATAPSCode, so inserting or moving a column here means
    ''' shifting every ordinal after it there.
    ''' </summary>
    Private ReadOnly m_SelectString120  As String = "TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode] "
    ''' <summary>
    ''' Result of the last COUNT(*) query; the GetInternalRecordCount* methods set it and return it.
    ''' </summary>
    Private recordCount As Integer
    ''' <summary>
    ''' Reset by Initialize only; the Scan* methods build their SQL in a local variable of the same
    ''' name.
    ''' </summary>
    Private scmdbuf As String
    ''' <summary>
    ''' Filter text appended after the joins: empty for a full scan, otherwise a WHERE clause with
    ''' one positional parameter.
    ''' </summary>
    Private m_WhereString  As String
    ''' <summary>
    ''' True while Update handles a row whose RowState is Deleted. ReadRowReferrers sets it, and
    ''' Update uses it to choose Delete over UpdateReferrers.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' These ...Original fields are set by ReadRowReferrers for each changed row: the Original
    ''' version for rows that are not Added, the current value for Added rows. Initialize resets
    ''' each of them to a new Object.
    ''' </summary>
    Private m__ReferrerCreatedOriginal As Object
    Private m__ReferrerFirstNameOriginal As Object
    Private m__ReferrerLastNameOriginal As Object
    Private m__ReferrerOrganisationOriginal As Object
    Private m__ReferrerPhone1Original As Object
    Private m__ReferrerPhone2Original As Object
    Private m__ReferrerFaxOriginal As Object
    Private m__ReferrerAddressLine1Original As Object
    Private m__ReferrerAddressLine2Original As Object
    Private m__ReferrerProviderIDOriginal As Object
    Private m__ReferrerEmailOriginal As Object
    Private m__ArgusEmailAddressOriginal As Object
    Private m__ReferrerSecureMessagingProviderOriginal As Object
    Private m__ReferralNetUserIDOriginal As Object
    Private m__MedicalObjectsUserIDOriginal As Object
    Private m__ReferrerInactiveOriginal As Object
    Private m__ReferralSourceGUIDOriginal As Object
    Private m__ReferrerTitleGUIDOriginal As Object
    Private m__ReferrerPostcodeGUIDOriginal As Object
    Private m__ReferrerATAPSCodeOriginal As Object
#End Region

    ''' <summary>
    ''' Prepares the instance for one public operation. The new ReferrersDataSet is a placeholder
    ''' that callers replace. Initialize resets the fields and may pick up a thread transaction. A
    ''' new DataStore is then built, because the previous one was disposed by Cleanup.
    ''' </summary>
    Private Sub InitializeMembers()

		ReferrersSet = New ReferrersDataSet()
        Me.Initialize()

        ' The DataStore pairs a SQL Server CE handler with the configured connection string and
        ' the transaction slot name, so connections taken from it can join a transaction published
        ' on the current thread.
        dsDefault = New DeKlarit.Data.DataStore(New DeKlarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        
    End Sub

    ''' <summary>
    ''' Set this before calling a fill or Update method to run inside an existing transaction. The
    ''' value stays in place across calls, because Initialize replaces it only when it is Nothing.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Always reports Passthrough, and the setter discards the assigned value; the adapter maps
    ''' columns itself, by name and ordinal.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore, and the setter discards the assigned value; the typed dataset already
    ''' defines the schema.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' Each get returns a new, empty DataTableMappingCollection, so mappings added to it are not
    ''' kept and have no effect on filling.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Never queries the database and ignores schemaType: it returns the tables already present in
    ''' the given dataset. For a dataset with no tables, the bound Count - 1 = -1 yields a
    ''' zero-length array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim copyTables(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(copyTables, 0)
        Return copyTables
    End Function

    ''' <summary>
    ''' Takes the key from the record's ReferrerGUID column and delegates to Fill by GUID; the value
    ''' must convert to Guid, or CType throws before any query runs.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ReferrersDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("ReferrerGUID"), Guid))
    End Function
    ''' <summary>
    ''' Same as the IDataRecord overload, for a DataRow; it therefore also throws
    ''' ReferrersNotFoundException when no row has that key.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ReferrersDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("ReferrerGUID"), Guid))
    End Function

    ''' <summary>
    ''' Loads one referrer by key and turns "not found" into a ReferrersNotFoundException. On
    ''' success it returns 0 rather than a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ReferrersDataSet, ByVal referrerGUID As System.Guid) As Integer Implements IReferrersDataAdapter.Fill
        If Not FillByReferrerGUID(dataSet, referrerGUID) Then
            ' The message is the "inex" format filled with the Referrers table name from the
            ' Tables resources, formatted with the invariant culture.
            Throw New ReferrersNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referrers")))
        End If

        Return 0
    End Function

    ''' <summary>
    ''' When GetFillParameters has been called and its ReferrerGUID parameter holds a value, that
    ''' value's text is parsed as a GUID and a single referrer is loaded, throwing if it is missing.
    ''' Otherwise every row of the table is loaded in ReferrerGUID order.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ReferrersDataSet) As Integer Implements IReferrersDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ReferrersSet = dataSet

                ' startRow 0 skips nothing. maxRows -1 puts no limit on the rows, because the
                ' counter in LoadDataReferrers starts at 0 and only counts up, so it never equals
                ' -1.
                Me.LoadChildReferrers(0, -1)

                ' Marks the loaded rows Unchanged, so that a later Update does not send them back
                ' as inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Returns True when at least one row with the key was appended, False when none was. The
    ''' dataset is left untouched when nothing is found.
    ''' </summary>
    Public Overridable Function FillByReferrerGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerGUID As System.Guid) As Boolean Implements IReferrersDataAdapter.FillByReferrerGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            ' This detached row is not added to the table as it is. It carries the key into
            ' ScanByReferrerGUID, then ScanLoadReferrers overwrites it with the found row and
            ' LoadRowReferrers appends it.
            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferrerGUID = referrerGUID

            LoadByReferrerGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' LoadDataReferrers sets RcdFound120 to 1 when it loaded at least one row. The field is
        ' still readable here because Cleanup disposes only the DataStore.
        If RcdFound120 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads every referrer whose ReferralSourceGUID equals the argument, in ReferrerGUID order; it
    ''' returns 0 whether or not rows were found.
    ''' </summary>
    Public Overridable Function FillByReferralSourceGUID(ByVal dataSet As ReferrersDataSet, ByVal referralSourceGUID As System.Guid) As Integer Implements IReferrersDataAdapter.FillByReferralSourceGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferralSourceGUID = referralSourceGUID

            LoadByReferralSourceGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Loads one page of the referrers for a referral source. startRow rows are skipped, then up to
    ''' maxRows rows are added. For example, startRow 20 and maxRows 10 add the 21st to 30th
    ''' matches. maxRows 0 adds nothing, and a negative maxRows adds every remaining row.
    ''' </summary>
    Public Overridable Function FillPageByReferralSourceGUID(ByVal dataSet As ReferrersDataSet, ByVal referralSourceGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPageByReferralSourceGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferralSourceGUID = referralSourceGUID

            LoadByReferralSourceGUID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Stand-alone count that needs no dataset. It sets up and disposes its own DataStore around
    ''' the query.
    ''' </summary>
    Public Overridable Function GetRecordCountByReferralSourceGUID(ByVal referralSourceGUID As System.Guid) As Integer Implements IReferrersDataAdapter.GetRecordCountByReferralSourceGUID
        Try
            InitializeMembers()

            Return GetInternalRecordCountByReferralSourceGUID(referralSourceGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts matching rows on the database side with COUNT(*) rather than loading them. The
    ''' parameter is added only when the command has none, so a command that already carries its
    ''' parameter does not receive a second one.
    ''' </summary>
    Private Function GetInternalRecordCountByReferralSourceGUID(ByVal referralSourceGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        cmReferrersSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referrers] WHERE [ReferralSourceGUID] = ? ", False)
		If cmReferrersSelect1.IDbCommand.Parameters.Count = 0 Then
			cmReferrersSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmReferrersSelect1.SetParameterGuid(0, referralSourceGUID)
		ReferrersSelect1 = cmReferrersSelect1.FetchData()

		' COUNT(*) yields a single value. A DBNull result is mapped to 0 before the value is
		' stored in recordCount.
		If ReferrersSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ReferrersSelect1.GetInt32(0)
		End If
		ReferrersSelect1.Close()

		Return recordCount
    End Function



    ''' <summary>
    ''' Loads every referrer that uses the given title, in ReferrerGUID order. Rows whose title
    ''' lookup fails still come back, with a null description, because the scan uses LEFT JOINs.
    ''' </summary>
    Public Overridable Function FillByReferrerTitleGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerTitleGUID As System.Guid) As Integer Implements IReferrersDataAdapter.FillByReferrerTitleGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferrerTitleGUID = referrerTitleGUID

            LoadByReferrerTitleGUID(0, -1)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByReferrerTitleGUID; startRow and maxRows behave as in
    ''' FillPageByReferralSourceGUID.
    ''' </summary>
    Public Overridable Function FillPageByReferrerTitleGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPageByReferrerTitleGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferrerTitleGUID = referrerTitleGUID

            LoadByReferrerTitleGUID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Number of referrers with this ReferrerTitleGUID, counted with its own DataStore set up and
    ''' disposed inside this call.
    ''' </summary>
    Public Overridable Function GetRecordCountByReferrerTitleGUID(ByVal referrerTitleGUID As System.Guid) As Integer Implements IReferrersDataAdapter.GetRecordCountByReferrerTitleGUID
        Try
            InitializeMembers()

            Return GetInternalRecordCountByReferrerTitleGUID(referrerTitleGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same query pattern as GetInternalRecordCountByReferralSourceGUID, filtered on
    ''' ReferrerTitleGUID; a DBNull result counts as 0.
    ''' </summary>
    Private Function GetInternalRecordCountByReferrerTitleGUID(ByVal referrerTitleGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        cmReferrersSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referrers] WHERE [ReferrerTitleGUID] = ? ", False)
		If cmReferrersSelect2.IDbCommand.Parameters.Count = 0 Then
			cmReferrersSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmReferrersSelect2.SetParameterGuid(0, referrerTitleGUID)
		ReferrersSelect2 = cmReferrersSelect2.FetchData()

		If ReferrersSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ReferrersSelect2.GetInt32(0)
		End If
		ReferrersSelect2.Close()

		Return recordCount
    End Function



    ''' <summary>
    ''' Loads every referrer with the given postcode, in ReferrerGUID order, with suburb, postcode
    ''' and state region taken from the joined tables.
    ''' </summary>
    Public Overridable Function FillByReferrerPostcodeGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerPostcodeGUID As System.Guid) As Integer Implements IReferrersDataAdapter.FillByReferrerPostcodeGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferrerPostcodeGUID = referrerPostcodeGUID

            LoadByReferrerPostcodeGUID(0, -1)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByReferrerPostcodeGUID; startRow and maxRows behave as in the other
    ''' FillPage methods.
    ''' </summary>
    Public Overridable Function FillPageByReferrerPostcodeGUID(ByVal dataSet As ReferrersDataSet, ByVal referrerPostcodeGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPageByReferrerPostcodeGUID

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            rowReferrers = ReferrersSet.Referrers.NewReferrersRow()

            rowReferrers.ReferrerPostcodeGUID = referrerPostcodeGUID

            LoadByReferrerPostcodeGUID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Number of referrers with this ReferrerPostcodeGUID, counted with its own DataStore set up
    ''' and disposed inside this call.
    ''' </summary>
    Public Overridable Function GetRecordCountByReferrerPostcodeGUID(ByVal referrerPostcodeGUID As System.Guid) As Integer Implements IReferrersDataAdapter.GetRecordCountByReferrerPostcodeGUID
        Try
            InitializeMembers()

            Return GetInternalRecordCountByReferrerPostcodeGUID(referrerPostcodeGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same query pattern as the other counts; the postcode GUID is bound with SetParameter, as the
    ''' postcode scan and lookups do.
    ''' </summary>
    Private Function GetInternalRecordCountByReferrerPostcodeGUID(ByVal referrerPostcodeGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        cmReferrersSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referrers] WHERE [ReferrerPostcodeGUID] = ? ", False)
		If cmReferrersSelect3.IDbCommand.Parameters.Count = 0 Then
			cmReferrersSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmReferrersSelect3.SetParameter(0, referrerPostcodeGUID)
		ReferrersSelect3 = cmReferrersSelect3.FetchData()

		If ReferrersSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ReferrersSelect3.GetInt32(0)
		End If
		ReferrersSelect3.Close()

		Return recordCount
    End Function



    ''' <summary>
    ''' Untyped IDataAdapter entry point. A ReferrersDataSet is filled directly. Any other dataset
    ''' receives the rows through a new ReferrersDataSet that is fully loaded and then merged in, so
    ''' the caller's dataset gains or updates a Referrers table matched by name.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IReferrersDataAdapter.Fill
        ReferrersSet = TryCast(dataSet, ReferrersDataSet)

        If (Not ReferrersSet Is Nothing) Then
            Return Fill(ReferrersSet)
        Else
            ReferrersSet = New ReferrersDataSet()
            Fill(ReferrersSet)
            dataSet.Merge(ReferrersSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages through the whole table in ReferrerGUID order. For example, startRow 0 with maxRows 25
    ''' gives the first 25 rows, and startRow 25 gives the next 25.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ReferrersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferrersDataAdapter.FillPage

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ReferrersSet = dataSet

            Me.LoadChildReferrers(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Total number of rows in Referrers, counted with its own DataStore set up and disposed inside
    ''' this call.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IReferrersDataAdapter.GetRecordCount
        Try
            InitializeMembers()

            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Unfiltered count, so this command is built without parameters.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        cmReferrersSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Referrers] ", False)
        ReferrersSelect4 = cmReferrersSelect4.FetchData()

		If ReferrersSelect4.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ReferrersSelect4.GetInt32(0)
		End If
		ReferrersSelect4.Close()

		Return recordCount
    End Function

    ''' <summary>
    ''' Returns the same one-element array on every call once it exists. A caller can set its
    ''' ReferrerGUID value, and Fill(ReferrersDataSet) reads that value back.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim paramreferrerGUID As New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier)

            Me.fillDataParameters = New SqlCeParameter() {paramreferrerGUID}
        End If

        Return fillDataParameters
    End Function


    ''' <summary>
    ''' Writes every changed row of the Referrers table in one transaction. Added rows are inserted,
    ''' deleted rows are deleted and modified rows are updated; unchanged rows are skipped. Any
    ''' exception rolls back all writes of this call and is thrown again. A DataSet that is not a
    ''' ReferrersDataSet, like Nothing, raises ArgumentException.
    ''' Always returns 0.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IReferrersDataAdapter.Update
        ' Runs before the type check, so the resource manager is ready for the ArgumentException
        ' message when a wrong dataset is passed.
        InitializeMembers()

        ReferrersSet = TryCast(dataSet, ReferrersDataSet)

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not ReferrersSet Is Nothing Then
            Try
            ' Every insert, update and delete issued in the loop below runs inside this one
            ' transaction on connDefault.
            connDefault.BeginTransaction()

            Dim rowReferrers As ReferrersDataSet.ReferrersRow
            ' Rows is walked in table order, including Deleted rows. IsRowChanged decides which
            ' rows are written, so Unchanged rows cost no statement.
            For Each rowReferrers In ReferrersSet.Referrers.Rows
                ' The loop variable shadows the field. The helper methods read Me.rowReferrers, so
                ' the field must be pointed at the current row before they run.
                Me.rowReferrers = rowReferrers
                If Deklarit.Data.Helpers.IsRowChanged(Me.rowReferrers) Then
                    ' Sets Gx_mode, _Gxremove and the original-value fields. For a Deleted row it
                    ' also swaps the field for a clone that holds its original values, since the
                    ' current values of a Deleted DataRow cannot be read.
                    ReadRowReferrers()

                    ' Added rows are inserted and Deleted rows are removed, and every other
                    ' changed row, in practice a Modified one, is updated by its ReferrerGUID.
                    If Me.rowReferrers.RowState = System.Data.DataRowState.Added Then
                        InsertReferrers()
                    ElseIf _Gxremove Then
                        Delete()
                    Else
                        UpdateReferrers()
                    End If
                End If
            Next rowReferrers

            ' Commit comes only after every changed row has been written. AcceptChanges follows,
            ' so if any row fails, all rows keep their Added, Modified or Deleted state and the
            ' same Update can be retried.
            connDefault.Commit()
            dataSet.AcceptChanges()

            Catch e As System.Exception
                ' Undoes every statement of this call, then rethrows the same exception object to
                ' the caller.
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
    End Function

    ''' <summary>
    ''' The derived name columns are filled before the row is added, so the table receives a
    ''' complete row.
    ''' </summary>
    Private Sub LoadRowReferrers()
        OnLoadActionsReferrers()
        AddRowReferrers()
    End Sub

    Private Sub ReadRowReferrers()
        ' Maps the row's state to the StatementType that AfterConfirmReferrers later hands to
        ' ReferrersUpdating handlers.
        Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowReferrers.RowState)

        ' Deleted rows are skipped here because their current values can be neither read nor
        ' assigned; for all other rows ReferrerCreated is passed through ResetMillisecondsObject
        ' before it is written.
        If Not Me.rowReferrers.RowState = System.Data.DataRowState.Deleted Then
            Me.rowReferrers("ReferrerCreated") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowReferrers("ReferrerCreated"))
        End If

        ' Added rows have no Original version, and reading DataRowVersion.Original on them would
        ' throw, so their current values are stored instead.
        If Not rowReferrers.RowState = DataRowState.Added Then
            m__ReferrerCreatedOriginal = rowReferrers("ReferrerCreated", DataRowVersion.Original)
            m__ReferrerFirstNameOriginal = rowReferrers("ReferrerFirstName", DataRowVersion.Original)
            m__ReferrerLastNameOriginal = rowReferrers("ReferrerLastName", DataRowVersion.Original)
            m__ReferrerOrganisationOriginal = rowReferrers("ReferrerOrganisation", DataRowVersion.Original)
            m__ReferrerPhone1Original = rowReferrers("ReferrerPhone1", DataRowVersion.Original)
            m__ReferrerPhone2Original = rowReferrers("ReferrerPhone2", DataRowVersion.Original)
            m__ReferrerFaxOriginal = rowReferrers("ReferrerFax", DataRowVersion.Original)
            m__ReferrerAddressLine1Original = rowReferrers("ReferrerAddressLine1", DataRowVersion.Original)
            m__ReferrerAddressLine2Original = rowReferrers("ReferrerAddressLine2", DataRowVersion.Original)
            m__ReferrerProviderIDOriginal = rowReferrers("ReferrerProviderID", DataRowVersion.Original)
            m__ReferrerEmailOriginal = rowReferrers("ReferrerEmail", DataRowVersion.Original)
            m__ArgusEmailAddressOriginal = rowReferrers("ArgusEmailAddress", DataRowVersion.Original)
            m__ReferrerSecureMessagingProviderOriginal = rowReferrers("ReferrerSecureMessagingProvider", DataRowVersion.Original)
            m__ReferralNetUserIDOriginal = rowReferrers("ReferralNetUserID", DataRowVersion.Original)
            m__MedicalObjectsUserIDOriginal = rowReferrers("MedicalObjectsUserID", DataRowVersion.Original)
            m__ReferrerInactiveOriginal = rowReferrers("ReferrerInactive", DataRowVersion.Original)
            m__ReferralSourceGUIDOriginal = rowReferrers("ReferralSourceGUID", DataRowVersion.Original)
            m__ReferrerTitleGUIDOriginal = rowReferrers("ReferrerTitleGUID", DataRowVersion.Original)
            m__ReferrerPostcodeGUIDOriginal = rowReferrers("ReferrerPostcodeGUID", DataRowVersion.Original)
            m__ReferrerATAPSCodeOriginal = rowReferrers("ReferrerATAPSCode", DataRowVersion.Original)
        Else
            m__ReferrerCreatedOriginal = rowReferrers("ReferrerCreated")
            m__ReferrerFirstNameOriginal = rowReferrers("ReferrerFirstName")
            m__ReferrerLastNameOriginal = rowReferrers("ReferrerLastName")
            m__ReferrerOrganisationOriginal = rowReferrers("ReferrerOrganisation")
            m__ReferrerPhone1Original = rowReferrers("ReferrerPhone1")
            m__ReferrerPhone2Original = rowReferrers("ReferrerPhone2")
            m__ReferrerFaxOriginal = rowReferrers("ReferrerFax")
            m__ReferrerAddressLine1Original = rowReferrers("ReferrerAddressLine1")
            m__ReferrerAddressLine2Original = rowReferrers("ReferrerAddressLine2")
            m__ReferrerProviderIDOriginal = rowReferrers("ReferrerProviderID")
            m__ReferrerEmailOriginal = rowReferrers("ReferrerEmail")
            m__ArgusEmailAddressOriginal = rowReferrers("ArgusEmailAddress")
            m__ReferrerSecureMessagingProviderOriginal = rowReferrers("ReferrerSecureMessagingProvider")
            m__ReferralNetUserIDOriginal = rowReferrers("ReferralNetUserID")
            m__MedicalObjectsUserIDOriginal = rowReferrers("MedicalObjectsUserID")
            m__ReferrerInactiveOriginal = rowReferrers("ReferrerInactive")
            m__ReferralSourceGUIDOriginal = rowReferrers("ReferralSourceGUID")
            m__ReferrerTitleGUIDOriginal = rowReferrers("ReferrerTitleGUID")
            m__ReferrerPostcodeGUIDOriginal = rowReferrers("ReferrerPostcodeGUID")
            m__ReferrerATAPSCodeOriginal = rowReferrers("ReferrerATAPSCode")
        End If

        _Gxremove = Me.rowReferrers.RowState = System.Data.DataRowState.Deleted

        ' A Deleted row is replaced by a clone from CloneOriginalDataRow. The lookups, events and
        ' DELETE parameters then work on the clone, while the table keeps the original Deleted
        ' row.
        If _Gxremove Then
            Dim rowReferrersTmp As ReferrersDataSet.ReferrersRow
            rowReferrersTmp = rowReferrers
            rowReferrers = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowReferrersTmp)
        End If
    End Sub

    ''' <summary>
    ''' Fills the lookup and derived columns of a row read by key. It takes the title text from
    ''' Titles, suburb, postcode and state ID from Postcode, and the state region from StateRegion
    ''' using the state ID just found. That makes the Postcode step a precondition of the
    ''' StateRegion step.
    ''' </summary>
    Private Sub LoadReferrers()
        Dim cmTitles As ReadWriteCommand
        Dim TitlesSelect As IDataReader
        If Not rowReferrers.IsReferrerTitleGUIDNull Then
            ' Guid.Empty is treated like a null title: neither triggers a lookup, and both clear
            ' the description.
            If Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                cmTitles = connDefault.GetNewCommand("SELECT [Title] AS ReferrerTitleDescription FROM [Titles] WHERE [TitleGUID] = ? ", False)
                If cmTitles.IDbCommand.Parameters.Count = 0 Then
                    cmTitles.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If
                cmTitles.SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
                TitlesSelect = cmTitles.FetchData()

                ' When no Titles row matches, ReferrerTitleDescription keeps whatever value it
                ' already had instead of being cleared.
                If cmTitles.HasMoreRows Then
                    Me.rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(TitlesSelect, 0)
                End If
                TitlesSelect.Close()

            Else
                Me.rowReferrers.Item("ReferrerTitleDescription") = Convert.DBNull
            End If
        Else
            Me.rowReferrers.Item("ReferrerTitleDescription") = Convert.DBNull
        End If

        ' Derived names are built only when every part is present. Title "Dr", first name "Alex"
        ' and last name "Grey" give "Dr Alex Grey", "Grey, Alex" and "Alex Grey". If a part is
        ' null, the derived column keeps its previous value.
        If Not rowReferrers.IsReferrerTitleDescriptionNull And Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        If Not rowReferrers.IsReferrerLastNameNull And Not rowReferrers.IsReferrerFirstNameNull Then
            rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
        End If

        If Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        Dim cmPostcode As ReadWriteCommand
        Dim PostcodeSelect As IDataReader
        ' Unlike the title, a postcode equal to Guid.Empty is still looked up. Only a null
        ' ReferrerPostcodeGUID clears suburb, postcode and state ID.
        If Not rowReferrers.IsReferrerPostcodeGUIDNull Then
            cmPostcode = connDefault.GetNewCommand("SELECT [Suburb] AS ReferrerSuburb, [Postcode] AS ReferrerPostcode, [StateID] AS ReferrerStateID FROM [Postcode] WHERE [PostcodeGUID] = ? ", False)
            If cmPostcode.IDbCommand.Parameters.Count = 0 Then
                cmPostcode.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmPostcode.SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
            PostcodeSelect = cmPostcode.FetchData()

            If cmPostcode.HasMoreRows Then
                Me.rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(PostcodeSelect, 0)
                Me.rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(PostcodeSelect, 1)
                Me.rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(PostcodeSelect, 2)
            End If
            PostcodeSelect.Close()

        Else
            Me.rowReferrers.Item("ReferrerSuburb") = Convert.DBNull
            Me.rowReferrers.Item("ReferrerPostcode") = Convert.DBNull
            Me.rowReferrers.Item("ReferrerStateID") = Convert.DBNull
        End If

        Dim cmStateRegion As ReadWriteCommand
        Dim StateRegionSelect As IDataReader
        ' Depends on the ReferrerStateID just set from Postcode. A null state ID clears the
        ' region, and a state ID with no StateRegion row leaves it unchanged.
        If Not rowReferrers.IsReferrerStateIDNull Then
            cmStateRegion = connDefault.GetNewCommand("SELECT [StateRegion] AS ReferrerStateRegion FROM [StateRegion] WHERE [StateID] = ? ", False)
            If cmStateRegion.IDbCommand.Parameters.Count = 0 Then
                cmStateRegion.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerStateID", System.Data.SqlDbType.Int))
            End If
            cmStateRegion.SetParameter(0, rowReferrers.Item("ReferrerStateID"))
            StateRegionSelect = cmStateRegion.FetchData()

            If cmStateRegion.HasMoreRows Then
                Me.rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(StateRegionSelect, 0)
            End If
            StateRegionSelect.Close()

        Else
            Me.rowReferrers.Item("ReferrerStateRegion") = Convert.DBNull
        End If

    End Sub

    ''' <summary>
    ''' For rows that came from the joined scan, the title, suburb and region columns are already
    ''' filled from the query, so only the three combined name columns need computing, by the same
    ''' rules as in LoadReferrers.
    ''' </summary>
    Private Sub OnLoadActionsReferrers()
        If Not rowReferrers.IsReferrerTitleDescriptionNull And Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        If Not rowReferrers.IsReferrerLastNameNull And Not rowReferrers.IsReferrerFirstNameNull Then
            rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
        End If

        If Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

    End Sub

    ''' <summary>
    ''' Validation run before each insert and update. A non-empty title GUID must match a Titles
    ''' row, a non-null postcode GUID must match a Postcode row unless it is Guid.Empty, and a state
    ''' ID must match a StateRegion row unless it is 0. The reader is closed before each exception,
    ''' and the lookup columns are refreshed from the rows found.
    ''' </summary>
    Private Sub CheckExtendedTableReferrers()

        Dim cmTitles As ReadWriteCommand
        Dim TitlesSelect As IDataReader
        If Not rowReferrers.IsReferrerTitleGUIDNull Then
            If Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                cmTitles = connDefault.GetNewCommand("SELECT [Title] AS ReferrerTitleDescription FROM [Titles] WHERE [TitleGUID] = ? ", False)
                If cmTitles.IDbCommand.Parameters.Count = 0 Then
                    cmTitles.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If
                cmTitles.SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
                TitlesSelect = cmTitles.FetchData()

                ' When the Titles lookup finds nothing for this non-empty GUID, the insert or
                ' update stops with TitlesForeignKeyNotFoundException before any statement is
                ' sent.
                If Not cmTitles.HasMoreRows Then
                    If Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                        TitlesSelect.Close()
                        Throw New TitlesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Titles")))
                    End If
                End If
                Me.rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(TitlesSelect, 0)
                TitlesSelect.Close()

            Else
                Me.rowReferrers.Item("ReferrerTitleDescription") = Convert.DBNull
            End If
        Else
            Me.rowReferrers.Item("ReferrerTitleDescription") = Convert.DBNull
        End If

        If Not rowReferrers.IsReferrerTitleDescriptionNull And Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        If Not rowReferrers.IsReferrerLastNameNull And Not rowReferrers.IsReferrerFirstNameNull Then
            rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
        End If

        If Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        Dim cmPostcode As ReadWriteCommand
        Dim PostcodeSelect As IDataReader
        If Not rowReferrers.IsReferrerPostcodeGUIDNull Then
            cmPostcode = connDefault.GetNewCommand("SELECT [Suburb] AS ReferrerSuburb, [Postcode] AS ReferrerPostcode, [StateID] AS ReferrerStateID FROM [Postcode] WHERE [PostcodeGUID] = ? ", False)
            If cmPostcode.IDbCommand.Parameters.Count = 0 Then
                cmPostcode.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmPostcode.SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
            PostcodeSelect = cmPostcode.FetchData()

            If Not cmPostcode.HasMoreRows Then
                ' A missing Postcode row raises PostcodeForeignKeyNotFoundException only when the
                ' GUID is not Guid.Empty.
                If Not Guid.Empty.Equals(rowReferrers.ReferrerPostcodeGUID) Then
                    PostcodeSelect.Close()
                    Throw New PostcodeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Postcode")))
                End If
            End If
            Me.rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(PostcodeSelect, 0)
            Me.rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(PostcodeSelect, 1)
            Me.rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(PostcodeSelect, 2)
            PostcodeSelect.Close()

        Else
            Me.rowReferrers.Item("ReferrerSuburb") = Convert.DBNull
            Me.rowReferrers.Item("ReferrerPostcode") = Convert.DBNull
            Me.rowReferrers.Item("ReferrerStateID") = Convert.DBNull
        End If

        Dim cmStateRegion As ReadWriteCommand
        Dim StateRegionSelect As IDataReader
        If Not rowReferrers.IsReferrerStateIDNull Then
            cmStateRegion = connDefault.GetNewCommand("SELECT [StateRegion] AS ReferrerStateRegion FROM [StateRegion] WHERE [StateID] = ? ", False)
            If cmStateRegion.IDbCommand.Parameters.Count = 0 Then
                cmStateRegion.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerStateID", System.Data.SqlDbType.Int))
            End If
            cmStateRegion.SetParameter(0, rowReferrers.Item("ReferrerStateID"))
            StateRegionSelect = cmStateRegion.FetchData()

            If Not cmStateRegion.HasMoreRows Then
                ' A state ID of 0 counts as "no state", so a missing StateRegion row raises
                ' StateRegionForeignKeyNotFoundException only for non-zero IDs.
                If 0 <> rowReferrers.ReferrerStateID Then
                    StateRegionSelect.Close()
                    Throw New StateRegionForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("StateRegion")))
                End If
            End If
            Me.rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(StateRegionSelect, 0)
            StateRegionSelect.Close()

        Else
            Me.rowReferrers.Item("ReferrerStateRegion") = Convert.DBNull
        End If

        ' Checked after the lookups: a row whose ReferrerGUID is Guid.Empty is refused with
        ' EmptyNotAllowedException, using the "notnullempty" format and the label "Referrer GUID".
        If Guid.Empty.Equals(rowReferrers.ReferrerGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Referrer GUID"))
        End If

    End Sub

    ''' <summary>
    ''' Called only after a statement has reported a foreign-key error, to name the cause. A
    ''' ReferralSourceGUID that is set, is not Guid.Empty and has no ReferralSource row raises
    ''' ReferralSourceForeignKeyNotFoundException. Every other path falls through to the general
    ''' ForeignKeyNotFoundException, so this method never returns normally.
    ''' </summary>
    Private Sub CheckIntegrityErrorsReferrers()
        If Not rowReferrers.IsReferralSourceGUIDNull Then
            Dim cmReferralSource As ReadWriteCommand
            Dim ReferralSourceSelect As IDataReader
            If Not Guid.Empty.Equals(rowReferrers.ReferralSourceGUID) Then
                cmReferralSource = connDefault.GetNewCommand("SELECT [ReferralSourceGUID] FROM [ReferralSource] WHERE [ReferralSourceGUID] = ? ", False)
                If cmReferralSource.IDbCommand.Parameters.Count = 0 Then
                    cmReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If
                cmReferralSource.SetParameterGuid(0, rowReferrers.Item("ReferralSourceGUID"))
                ReferralSourceSelect = cmReferralSource.FetchData()

                If Not cmReferralSource.HasMoreRows Then
                    If Not Guid.Empty.Equals(rowReferrers.ReferralSourceGUID) Then
                        ReferralSourceSelect.Close()
                        Throw New ReferralSourceForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralSource")))
                    End If
                End If
                ReferralSourceSelect.Close()
            End If
        End If
        ' Reached when the ReferralSource check finds no culprit; the message is the "refinterror"
        ' resource text.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Reads one referrer by ReferrerGUID from rowReferrers into that same row and sets RcdFound120
    ''' to 1 or 0. The reader ordinals 0 to 20 follow the SELECT column order.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmPrimaryKey As ReadWriteCommand
        cmPrimaryKey = connDefault.GetNewCommand("SELECT [ReferrerGUID], [ReferrerCreated], [ReferrerFirstName], [ReferrerLastName], [ReferrerOrganisation], [ReferrerPhone1], [ReferrerPhone2], [ReferrerFax], [ReferrerAddressLine1], [ReferrerAddressLine2], [ReferrerProviderID], [ReferrerEmail], [ArgusEmailAddress], [ReferrerSecureMessagingProvider], [ReferralNetUserID], [MedicalObjectsUserID], [ReferrerInactive], [ReferralSourceGUID], [ReferrerTitleGUID] AS ReferrerTitleGUID, [ReferrerPostcodeGUID] AS ReferrerPostcodeGUID , {ReferrerATAPSCode} FROM [Referrers] WHERE [ReferrerGUID] = ? ", False)
        If cmPrimaryKey.IDbCommand.Parameters.Count = 0 Then
            cmPrimaryKey.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPrimaryKey.SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
        Dim primaryKeySelect As IDataReader
        primaryKeySelect = cmPrimaryKey.FetchData()
        If cmPrimaryKey.HasMoreRows Then
            RcdFound120 = 1
            Me.rowReferrers.Item("ReferrerGUID") = dsDefault.Db.GetGuidNE(primaryKeySelect, 0)
            Me.rowReferrers.Item("ReferrerCreated") = dsDefault.Db.GetDateTime(primaryKeySelect, 1)
            Me.rowReferrers.Item("ReferrerFirstName") = dsDefault.Db.GetString(primaryKeySelect, 2)
            Me.rowReferrers.Item("ReferrerLastName") = dsDefault.Db.GetString(primaryKeySelect, 3)
            Me.rowReferrers.Item("ReferrerOrganisation") = dsDefault.Db.GetString(primaryKeySelect, 4)
            Me.rowReferrers.Item("ReferrerPhone1") = dsDefault.Db.GetString(primaryKeySelect, 5)
            Me.rowReferrers.Item("ReferrerPhone2") = dsDefault.Db.GetString(primaryKeySelect, 6)
            Me.rowReferrers.Item("ReferrerFax") = dsDefault.Db.GetString(primaryKeySelect, 7)
            Me.rowReferrers.Item("ReferrerAddressLine1") = dsDefault.Db.GetString(primaryKeySelect, 8)
            Me.rowReferrers.Item("ReferrerAddressLine2") = dsDefault.Db.GetString(primaryKeySelect, 9)
            Me.rowReferrers.Item("ReferrerProviderID") = dsDefault.Db.GetString(primaryKeySelect, 10)
            Me.rowReferrers.Item("ReferrerEmail") = dsDefault.Db.GetStringNE(primaryKeySelect, 11)
            Me.rowReferrers.Item("ArgusEmailAddress") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetStringNE(primaryKeySelect, 12))
            Me.rowReferrers.Item("ReferrerSecureMessagingProvider") = dsDefault.Db.GetString(primaryKeySelect, 13)
            Me.rowReferrers.Item("ReferralNetUserID") = dsDefault.Db.GetString(primaryKeySelect, 14)
            Me.rowReferrers.Item("MedicalObjectsUserID") = dsDefault.Db.GetString(primaryKeySelect, 15)
            Me.rowReferrers.Item("ReferrerInactive") = dsDefault.Db.GetBoolean(primaryKeySelect, 16)
            Me.rowReferrers.Item("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(primaryKeySelect, 17)
            Me.rowReferrers.Item("ReferrerTitleGUID") = dsDefault.Db.GetGuidNE(primaryKeySelect, 18)
            Me.rowReferrers.Item("ReferrerPostcodeGUID") = dsDefault.Db.GetGuid(primaryKeySelect, 19)
            Me.rowReferrers.Item("ReferrerATAPSCode") = dsDefault.Db.GetInt32(primaryKeySelect, 20)
            ' LoadReferrers runs with Gx_mode set to Select, and the previous mode is restored
            ' afterwards so that a write in progress keeps its statement type.
            sMode120 = Gx_mode
            Gx_mode = StatementType.Select
            LoadReferrers()
            Gx_mode = sMode120
        Else
            RcdFound120 = 0
        End If
        primaryKeySelect.Close()
    End Sub

    ''' <summary>
    ''' The order of steps matters. Validation and lookup refresh come first, then
    ''' ReferrersUpdating, then the INSERT, then the error checks, then ReferrersUpdated. Parameters
    ''' are read from the row after ReferrersUpdating has been raised, so values a handler writes
    ''' into e.Row are the values inserted.
    ''' </summary>
    Private Sub InsertReferrers()
        CheckExtendedTableReferrers()

        AfterConfirmReferrers()

        Dim cmReferrers As ReadWriteCommand

        cmReferrers = connDefault.GetNewCommand("INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerCreated], [ReferrerFirstName], [ReferrerLastName], [ReferrerOrganisation], [ReferrerPhone1], [ReferrerPhone2], [ReferrerFax], [ReferrerAddressLine1], [ReferrerAddressLine2], [ReferrerProviderID], [ReferrerEmail], [ArgusEmailAddress], [ReferrerSecureMessagingProvider], [ReferralNetUserID], [MedicalObjectsUserID], [ReferrerInactive], [ReferralSourceGUID], [ReferrerTitleGUID], [ReferrerPostcodeGUID], [ReferrerATAPSCode]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
        ' Parameters are positional: their order and the order of the SetParameter indexes below
        ' must match the column order of the INSERT text, and the NVarChar sizes match the column
        ' widths declared here.
        If cmReferrers.IDbCommand.Parameters.Count = 0 Then
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerCreated", System.Data.SqlDbType.DateTime))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerFirstName", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerLastName", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerOrganisation", System.Data.SqlDbType.NVarChar, 100))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPhone1", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPhone2", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerFax", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerAddressLine1", System.Data.SqlDbType.NVarChar, 100))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerAddressLine2", System.Data.SqlDbType.NVarChar, 100))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerProviderID", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerEmail", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ArgusEmailAddress", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerSecureMessagingProvider", System.Data.SqlDbType.NVarChar, 1))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralNetUserID", System.Data.SqlDbType.NVarChar, 100))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("MedicalObjectsUserID", System.Data.SqlDbType.NVarChar, 50))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerInactive", System.Data.SqlDbType.Bit))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerATAPSCode", System.Data.SqlDbType.Int))
        End If
        ' Both error kinds are added to the command's ErrorMask; after ExecuteStmt the code
        ' inspects DupKey and ForeignKeyError rather than catching a provider exception.
        cmReferrers.ErrorMask = cmReferrers.ErrorMask Or DeKlarit.Data.ErrorMask.ForeignKey
        cmReferrers.ErrorMask = cmReferrers.ErrorMask Or DeKlarit.Data.ErrorMask.DupKey

        cmReferrers.SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
        cmReferrers.SetParameterDateTimeObject(1, rowReferrers.Item("ReferrerCreated"))
        cmReferrers.SetParameter(2, rowReferrers.Item("ReferrerFirstName"))
        cmReferrers.SetParameter(3, rowReferrers.Item("ReferrerLastName"))
        cmReferrers.SetParameter(4, rowReferrers.Item("ReferrerOrganisation"))
        cmReferrers.SetParameter(5, rowReferrers.Item("ReferrerPhone1"))
        cmReferrers.SetParameter(6, rowReferrers.Item("ReferrerPhone2"))
        cmReferrers.SetParameter(7, rowReferrers.Item("ReferrerFax"))
        cmReferrers.SetParameter(8, rowReferrers.Item("ReferrerAddressLine1"))
        cmReferrers.SetParameter(9, rowReferrers.Item("ReferrerAddressLine2"))
        cmReferrers.SetParameter(10, rowReferrers.Item("ReferrerProviderID"))
        cmReferrers.SetParameterString(11, rowReferrers.Item("ReferrerEmail"))
        ' This column is right-trimmed before it is written, just as the scan and key reads
        ' right-trim it when they load it.
        cmReferrers.SetParameterString(12, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowReferrers.Item("ArgusEmailAddress")))
        cmReferrers.SetParameter(13, rowReferrers.Item("ReferrerSecureMessagingProvider"))
        cmReferrers.SetParameter(14, rowReferrers.Item("ReferralNetUserID"))
        cmReferrers.SetParameter(15, rowReferrers.Item("MedicalObjectsUserID"))
        cmReferrers.SetParameter(16, rowReferrers.Item("ReferrerInactive"))
        cmReferrers.SetParameterGuid(17, rowReferrers.Item("ReferralSourceGUID"))
        cmReferrers.SetParameterGuid(18, rowReferrers.Item("ReferrerTitleGUID"))
        cmReferrers.SetParameter(19, rowReferrers.Item("ReferrerPostcodeGUID"))
        cmReferrers.SetParameter(20, rowReferrers.Item("ReferrerATAPSCode"))

        cmReferrers.ExecuteStmt()

        ' An existing ReferrerGUID ends the insert with ReferrersDuplicateKeyException ("noupdate"
        ' message). Inside Update, the catch block then rolls back every earlier row as well.
        If cmReferrers.DupKey Then
            Throw New ReferrersDuplicateKeyException(resourceManager.GetString("noupdate"))


        End If
        ' CheckIntegrityErrorsReferrers always throws, so ReferrersUpdated is raised only for
        ' inserts that reported no foreign-key error.
        If cmReferrers.ForeignKeyError Then
            CheckIntegrityErrorsReferrers()
        End If

        OnReferrersUpdated(New ReferrersEventArgs(rowReferrers, StatementType.Insert))

        EndLevelReferrers()

    End Sub

    ''' <summary>
    ''' Same sequence as InsertReferrers, but it rewrites every non-key column of the row with the
    ''' matching ReferrerGUID. Only the ForeignKey error kind is masked, and no duplicate-key check
    ''' follows.
    ''' </summary>
    Private Sub UpdateReferrers()
        CheckExtendedTableReferrers()

        AfterConfirmReferrers()

        Dim cmtReferrers As ReadWriteCommand

        cmtReferrers = connDefault.GetNewCommand("UPDATE [Referrers] SET [ReferrerCreated]=?, [ReferrerFirstName]=?, [ReferrerLastName]=?, [ReferrerOrganisation]=?, [ReferrerPhone1]=?, [ReferrerPhone2]=?, [ReferrerFax]=?, [ReferrerAddressLine1]=?, [ReferrerAddressLine2]=?, [ReferrerProviderID]=?, [ReferrerEmail]=?, [ArgusEmailAddress]=?, [ReferrerSecureMessagingProvider]=?, [ReferralNetUserID]=?, [MedicalObjectsUserID]=?, [ReferrerInactive]=?, [ReferralSourceGUID]=?, [ReferrerTitleGUID]=?, [ReferrerPostcodeGUID]=? , [ReferrerATAPSCode]=?  WHERE [ReferrerGUID] = ?", False)
        If cmtReferrers.IDbCommand.Parameters.Count = 0 Then
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerCreated", System.Data.SqlDbType.DateTime))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerFirstName", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerLastName", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerOrganisation", System.Data.SqlDbType.NVarChar, 100))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPhone1", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPhone2", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerFax", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerAddressLine1", System.Data.SqlDbType.NVarChar, 100))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerAddressLine2", System.Data.SqlDbType.NVarChar, 100))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerProviderID", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerEmail", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ArgusEmailAddress", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerSecureMessagingProvider", System.Data.SqlDbType.NVarChar, 1))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralNetUserID", System.Data.SqlDbType.NVarChar, 100))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("MedicalObjectsUserID", System.Data.SqlDbType.NVarChar, 50))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerInactive", System.Data.SqlDbType.Bit))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerATAPSCode", System.Data.SqlDbType.Int))
            ' The key parameter comes last because the WHERE placeholder is the final ? in the
            ' UPDATE text; it is bound at index 20 below.
            cmtReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmtReferrers.ErrorMask = cmtReferrers.ErrorMask Or DeKlarit.Data.ErrorMask.ForeignKey
        cmtReferrers.SetParameterDateTimeObject(0, rowReferrers.Item("ReferrerCreated"))
        cmtReferrers.SetParameter(1, rowReferrers.Item("ReferrerFirstName"))
        cmtReferrers.SetParameter(2, rowReferrers.Item("ReferrerLastName"))
        cmtReferrers.SetParameter(3, rowReferrers.Item("ReferrerOrganisation"))
        cmtReferrers.SetParameter(4, rowReferrers.Item("ReferrerPhone1"))
        cmtReferrers.SetParameter(5, rowReferrers.Item("ReferrerPhone2"))
        cmtReferrers.SetParameter(6, rowReferrers.Item("ReferrerFax"))
        cmtReferrers.SetParameter(7, rowReferrers.Item("ReferrerAddressLine1"))
        cmtReferrers.SetParameter(8, rowReferrers.Item("ReferrerAddressLine2"))
        cmtReferrers.SetParameter(9, rowReferrers.Item("ReferrerProviderID"))
        cmtReferrers.SetParameterString(10, rowReferrers.Item("ReferrerEmail"))
        cmtReferrers.SetParameterString(11, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowReferrers.Item("ArgusEmailAddress")))
        cmtReferrers.SetParameter(12, rowReferrers.Item("ReferrerSecureMessagingProvider"))
        cmtReferrers.SetParameter(13, rowReferrers.Item("ReferralNetUserID"))
        cmtReferrers.SetParameter(14, rowReferrers.Item("MedicalObjectsUserID"))
        cmtReferrers.SetParameter(15, rowReferrers.Item("ReferrerInactive"))
        cmtReferrers.SetParameterGuid(16, rowReferrers.Item("ReferralSourceGUID"))
        cmtReferrers.SetParameterGuid(17, rowReferrers.Item("ReferrerTitleGUID"))
        cmtReferrers.SetParameter(18, rowReferrers.Item("ReferrerPostcodeGUID"))
        cmtReferrers.SetParameter(19, rowReferrers.Item("ReferrerATAPSCode"))
        cmtReferrers.SetParameterGuid(20, rowReferrers.Item("ReferrerGUID"))

        cmtReferrers.ExecuteStmt()

        If cmtReferrers.ForeignKeyError Then
            CheckIntegrityErrorsReferrers()
        End If

        OnReferrersUpdated(New ReferrersEventArgs(rowReferrers, StatementType.Update))

        EndLevelReferrers()

    End Sub

    ''' <summary>
    ''' Deletes the row by key. Lookup columns are refreshed for event handlers without validation,
    ''' then ReferrersUpdating is raised, then the DELETE is sent. A foreign-key error is examined
    ''' next, ReferrersUpdated is raised, and Delete is called on the clone held in rowReferrers.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        OnDeleteControlsReferrers()

        AfterConfirmReferrers()

        Dim cmdeReferrers As ReadWriteCommand

        cmdeReferrers = connDefault.GetNewCommand("DELETE FROM [Referrers]  WHERE [ReferrerGUID] = ?", False)
        If cmdeReferrers.IDbCommand.Parameters.Count = 0 Then
            cmdeReferrers.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmdeReferrers.ErrorMask = cmdeReferrers.ErrorMask Or DeKlarit.Data.ErrorMask.ForeignKey
        cmdeReferrers.SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))

        cmdeReferrers.ExecuteStmt()

        ' A foreign-key error here means dependent rows exist. CheckDeleteErrorsReferrers throws
        ' only when it finds a Referral row for this referrer.
        If cmdeReferrers.ForeignKeyError Then
            CheckDeleteErrorsReferrers()
        End If

        OnReferrersUpdated(New ReferrersEventArgs(rowReferrers, StatementType.Delete))

        rowReferrers.Delete()

        ' Gx_mode is held at Delete for EndLevelReferrers and the saved value is put back
        ' afterwards, keeping the mode as this method left it.
        sMode120 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelReferrers()
        Gx_mode = sMode120

    End Sub

    ''' <summary>
    ''' Same lookups as LoadReferrers, with no exceptions for missing Titles, Postcode or
    ''' StateRegion rows. Deleting a referrer is therefore never blocked by missing lookup data,
    ''' while handlers still see descriptions where they exist.
    ''' </summary>
    Private Sub OnDeleteControlsReferrers()
        Dim cmTitles As ReadWriteCommand
        Dim TitlesSelect As IDataReader
        If Not rowReferrers.IsReferrerTitleGUIDNull Then
            If Not Guid.Empty.Equals(rowReferrers.ReferrerTitleGUID) Then
                cmTitles = connDefault.GetNewCommand("SELECT [Title] AS ReferrerTitleDescription FROM [Titles] WHERE [TitleGUID] = ? ", False)
                If cmTitles.IDbCommand.Parameters.Count = 0 Then
                    cmTitles.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If
                cmTitles.SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
                TitlesSelect = cmTitles.FetchData()

                If cmTitles.HasMoreRows Then
                    Me.rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(TitlesSelect, 0)
                End If
                TitlesSelect.Close()

            Else
                Me.rowReferrers.Item("ReferrerTitleDescription") = Convert.DBNull
            End If
        Else
            Me.rowReferrers.Item("ReferrerTitleDescription") = Convert.DBNull
        End If

        If Not rowReferrers.IsReferrerTitleDescriptionNull And Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullNameAndTitle = rowReferrers.ReferrerTitleDescription + " " + rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        If Not rowReferrers.IsReferrerLastNameNull And Not rowReferrers.IsReferrerFirstNameNull Then
            rowReferrers.ReferrerLastFirstName = rowReferrers.ReferrerLastName + ", " + rowReferrers.ReferrerFirstName
        End If

        If Not rowReferrers.IsReferrerFirstNameNull And Not rowReferrers.IsReferrerLastNameNull Then
            rowReferrers.ReferrerFullName = rowReferrers.ReferrerFirstName + " " + rowReferrers.ReferrerLastName
        End If

        Dim cmPostcode As ReadWriteCommand
        Dim PostcodeSelect As IDataReader
        If Not rowReferrers.IsReferrerPostcodeGUIDNull Then
            cmPostcode = connDefault.GetNewCommand("SELECT [Suburb] AS ReferrerSuburb, [Postcode] AS ReferrerPostcode, [StateID] AS ReferrerStateID FROM [Postcode] WHERE [PostcodeGUID] = ? ", False)
            If cmPostcode.IDbCommand.Parameters.Count = 0 Then
                cmPostcode.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmPostcode.SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
            PostcodeSelect = cmPostcode.FetchData()

            If cmPostcode.HasMoreRows Then
                Me.rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(PostcodeSelect, 0)
                Me.rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(PostcodeSelect, 1)
                Me.rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(PostcodeSelect, 2)
            End If
            PostcodeSelect.Close()

        Else
            Me.rowReferrers.Item("ReferrerSuburb") = Convert.DBNull
            Me.rowReferrers.Item("ReferrerPostcode") = Convert.DBNull
            Me.rowReferrers.Item("ReferrerStateID") = Convert.DBNull
        End If

        Dim cmStateRegion As ReadWriteCommand
        Dim StateRegionSelect As IDataReader
        If Not rowReferrers.IsReferrerStateIDNull Then
            cmStateRegion = connDefault.GetNewCommand("SELECT [StateRegion] AS ReferrerStateRegion FROM [StateRegion] WHERE [StateID] = ? ", False)
            If cmStateRegion.IDbCommand.Parameters.Count = 0 Then
                cmStateRegion.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerStateID", System.Data.SqlDbType.Int))
            End If
            cmStateRegion.SetParameter(0, rowReferrers.Item("ReferrerStateID"))
            StateRegionSelect = cmStateRegion.FetchData()

            If cmStateRegion.HasMoreRows Then
                Me.rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(StateRegionSelect, 0)
            End If
            StateRegionSelect.Close()

        Else
            Me.rowReferrers.Item("ReferrerStateRegion") = Convert.DBNull
        End If

    End Sub

    ''' <summary>
    ''' Searches Referral for rows that point at this referrer. If any exists, it closes the reader
    ''' and throws ReferralInvalidDeleteException, using the "del" format with "Referral". If none
    ''' exists, it returns normally.
    ''' </summary>
    Private Sub CheckDeleteErrorsReferrers()

        Dim cmReferral As ReadWriteCommand
        Dim ReferralSelect As IDataReader

        cmReferral = connDefault.GetNewCommand("SELECT [ReferralGUID] FROM [Referral] WHERE [ReferrerGUID] = ? ", False)
        If cmReferral.IDbCommand.Parameters.Count = 0 Then
            cmReferral.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmReferral.SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
        ReferralSelect = cmReferral.FetchData()

        If cmReferral.HasMoreRows Then
            ReferralSelect.Close()
            Throw New ReferralInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referral"))
        End If
        ReferralSelect.Close()
    End Sub

    ''' <summary>
    ''' Called after each inserted, updated or deleted row to reset the per-row modified flag.
    ''' </summary>
    Private Sub EndLevelReferrers()
        Me.IsModified = 0
    End Sub

    ''' <summary>
    ''' Builds the joined scan for one key. LEFT JOINs keep referrers that lack a title or postcode,
    ''' with null lookup columns, and StateRegion is reached through the postcode's StateID. ORDER
    ''' BY ReferrerGUID gives paging a stable order. Paging itself happens afterwards in
    ''' LoadDataReferrers, on the client side.
    ''' </summary>
    Private Sub ScanByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ReferrerGUID] = ?"
        Dim scmdbuf As String = "SELECT " & Me.m_SelectString120 & "  FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & "  ORDER BY TM1.[ReferrerGUID] "
        cmReferrersSelect6 = connDefault.GetNewCommand(scmdbuf, False)
		If cmReferrersSelect6.IDbCommand.Parameters.Count = 0 Then
			cmReferrersSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmReferrersSelect6.SetParameterGuid(0, rowReferrers.Item("ReferrerGUID"))
		ReferrersSelect6 = cmReferrersSelect6.FetchData()

		' Resets the found flag, then copies the first result row, if there is one, into
		' rowReferrers; ScanLoadReferrers relies on HasMoreRows as FetchData left it.
		RcdFound120 = 0
		ScanLoadReferrers()

    End Sub


    ''' <summary>
    ''' Same scan filtered on ReferralSourceGUID, with the key read from the detached rowReferrers
    ''' prepared by the caller.
    ''' </summary>
    Private Sub ScanByReferralSourceGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ReferralSourceGUID] = ?"
        Dim scmdbuf As String = "SELECT " & Me.m_SelectString120 & "  FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & "  ORDER BY TM1.[ReferrerGUID] "
        cmReferrersSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmReferrersSelect6.IDbCommand.Parameters.Count = 0 Then
            cmReferrersSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmReferrersSelect6.SetParameterGuid(0, rowReferrers.Item("ReferralSourceGUID"))
        ReferrersSelect6 = cmReferrersSelect6.FetchData()

        RcdFound120 = 0
        ScanLoadReferrers()

    End Sub


    ''' <summary>
    ''' Same scan filtered on ReferrerTitleGUID, with the key read from the detached rowReferrers
    ''' prepared by the caller.
    ''' </summary>
    Private Sub ScanByReferrerTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ReferrerTitleGUID] = ?"
        Dim scmdbuf As String = "SELECT " & Me.m_SelectString120 & "  FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & "  ORDER BY TM1.[ReferrerGUID] "
        cmReferrersSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmReferrersSelect6.IDbCommand.Parameters.Count = 0 Then
            cmReferrersSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmReferrersSelect6.SetParameterGuid(0, rowReferrers.Item("ReferrerTitleGUID"))
        ReferrersSelect6 = cmReferrersSelect6.FetchData()

        RcdFound120 = 0
        ScanLoadReferrers()

    End Sub


    ''' <summary>
    ''' Same scan filtered on ReferrerPostcodeGUID. The key is bound with SetParameter, as the
    ''' postcode count and lookups do.
    ''' </summary>
    Private Sub ScanByReferrerPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ReferrerPostcodeGUID] = ?"
        Dim scmdbuf As String = "SELECT " & Me.m_SelectString120 & "  FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & "  ORDER BY TM1.[ReferrerGUID] "
        cmReferrersSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmReferrersSelect6.IDbCommand.Parameters.Count = 0 Then
            cmReferrersSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerPostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmReferrersSelect6.SetParameter(0, rowReferrers.Item("ReferrerPostcodeGUID"))
        ReferrersSelect6 = cmReferrersSelect6.FetchData()

        RcdFound120 = 0
        ScanLoadReferrers()

    End Sub

    ''' <summary>
    ''' Unfiltered form of the scan: m_WhereString is empty, so no parameter is added and every row
    ''' of Referrers is returned in ReferrerGUID order.
    ''' </summary>
    Private Sub ScanStartReferrers(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""
        Dim scmdbuf As String = "SELECT " & Me.m_SelectString120 & "  FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & "  ORDER BY TM1.[ReferrerGUID] "
        cmReferrersSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        ReferrersSelect6 = cmReferrersSelect6.FetchData()

        RcdFound120 = 0
        ScanLoadReferrers()

    End Sub

    ''' <summary>
    ''' Advances the reader and stores the result in HasMoreRows. It then copies the new row into
    ''' rowReferrers, which must already be a fresh row from CreateNewRowReferrers, or the
    ''' previously added row would be overwritten.
    ''' </summary>
    Private Sub ScanNextReferrers()

        cmReferrersSelect6.HasMoreRows = ReferrersSelect6.Read()
        RcdFound120 = 0
        ScanLoadReferrers()
    End Sub

    ''' <summary>
    ''' Advances past one row without copying it; used to skip the first startRow rows of a page.
    ''' RcdFound120 ends as 1 while rows remain and 0 at the end.
    ''' </summary>
    Private Sub SkipNextReferrers()

        cmReferrersSelect6.HasMoreRows = ReferrersSelect6.Read()
        RcdFound120 = 0
        If cmReferrersSelect6.HasMoreRows Then
            RcdFound120 = 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the current reader row into rowReferrers by ordinal, following m_SelectString120. At
    ''' the end of the data it changes nothing, and RcdFound120 keeps the 0 its caller set.
    ''' </summary>
    Private Sub ScanLoadReferrers()
        Gx_mode = StatementType.Select
        If cmReferrersSelect6.HasMoreRows Then
            RcdFound120 = 1
            Me.rowReferrers.Item("ReferrerGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect6, 0)
            Me.rowReferrers.Item("ReferrerCreated") = dsDefault.Db.GetDateTime(ReferrersSelect6, 1)
            ' Ordinals 2 and 12 to 14 come from the joined tables and are null when the referrer
            ' has no matching Titles, Postcode or StateRegion row.
            Me.rowReferrers.Item("ReferrerTitleDescription") = dsDefault.Db.GetString(ReferrersSelect6, 2)
            Me.rowReferrers.Item("ReferrerFirstName") = dsDefault.Db.GetString(ReferrersSelect6, 3)
            Me.rowReferrers.Item("ReferrerLastName") = dsDefault.Db.GetString(ReferrersSelect6, 4)
            Me.rowReferrers.Item("ReferrerOrganisation") = dsDefault.Db.GetString(ReferrersSelect6, 5)
            Me.rowReferrers.Item("ReferrerPhone1") = dsDefault.Db.GetString(ReferrersSelect6, 6)
            Me.rowReferrers.Item("ReferrerPhone2") = dsDefault.Db.GetString(ReferrersSelect6, 7)
            Me.rowReferrers.Item("ReferrerFax") = dsDefault.Db.GetString(ReferrersSelect6, 8)
            Me.rowReferrers.Item("ReferrerAddressLine1") = dsDefault.Db.GetString(ReferrersSelect6, 9)
            Me.rowReferrers.Item("ReferrerAddressLine2") = dsDefault.Db.GetString(ReferrersSelect6, 10)
            Me.rowReferrers.Item("ReferrerProviderID") = dsDefault.Db.GetString(ReferrersSelect6, 11)
            Me.rowReferrers.Item("ReferrerSuburb") = dsDefault.Db.GetString(ReferrersSelect6, 12)
            Me.rowReferrers.Item("ReferrerPostcode") = dsDefault.Db.GetString(ReferrersSelect6, 13)
            Me.rowReferrers.Item("ReferrerStateRegion") = dsDefault.Db.GetString(ReferrersSelect6, 14)
            Me.rowReferrers.Item("ReferrerEmail") = dsDefault.Db.GetStringNE(ReferrersSelect6, 15)
            Me.rowReferrers.Item("ArgusEmailAddress") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetStringNE(ReferrersSelect6, 16))
            Me.rowReferrers.Item("ReferrerSecureMessagingProvider") = dsDefault.Db.GetString(ReferrersSelect6, 17)
            Me.rowReferrers.Item("ReferralNetUserID") = dsDefault.Db.GetString(ReferrersSelect6, 18)
            Me.rowReferrers.Item("MedicalObjectsUserID") = dsDefault.Db.GetString(ReferrersSelect6, 19)
            Me.rowReferrers.Item("ReferrerInactive") = dsDefault.Db.GetBoolean(ReferrersSelect6, 20)
            Me.rowReferrers.Item("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect6, 21)
            Me.rowReferrers.Item("ReferrerTitleGUID") = dsDefault.Db.GetGuidNE(ReferrersSelect6, 22)
            Me.rowReferrers.Item("ReferrerPostcodeGUID") = dsDefault.Db.GetGuid(ReferrersSelect6, 23)
            Me.rowReferrers.Item("ReferrerStateID") = dsDefault.Db.GetInt32(ReferrersSelect6, 24)
            Me.rowReferrers.Item("ReferrerATAPSCode") = dsDefault.Db.GetString(ReferrersSelect6, 25)
        End If
    End Sub

    ''' <summary>
    ''' Closes the scan reader. LoadDataReferrers calls this once, after paging ends.
    ''' </summary>
    Private Sub ScanEndReferrers()
        ReferrersSelect6.Close()
    End Sub

    ''' <summary>
    ''' Raised before every INSERT, UPDATE and DELETE with the current row and Gx_mode. An exception
    ''' thrown by a handler stops the write, and inside Update it rolls back the whole call.
    ''' </summary>
    Private Sub AfterConfirmReferrers()
        OnReferrersUpdating(New ReferrersEventArgs(rowReferrers, Gx_mode))
    End Sub

    ''' <summary>
    ''' A new detached row from the typed table. It becomes part of the table only when
    ''' AddRowReferrers adds it.
    ''' </summary>
    Private Sub CreateNewRowReferrers()
        rowReferrers = ReferrersSet.Referrers.NewReferrersRow()
    End Sub

    ''' <summary>
    ''' Full-table load. BeginLoadData suspends notifications, index upkeep and constraint checks
    ''' while rows are appended, and EndLoadData turns them back on. EnforceConstraints is saved
    ''' first and put back afterwards.
    ''' </summary>
    Private Sub LoadChildReferrers(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowReferrers()
        Dim enforceConst As Boolean = ReferrersSet.EnforceConstraints
        ReferrersSet.Referrers.BeginLoadData()
        ScanStartReferrers(startRow, maxRows)
        LoadDataReferrers(startRow, maxRows)
        ReferrersSet.Referrers.EndLoadData()
        ReferrersSet.EnforceConstraints = enforceConst
    End Sub

    ''' <summary>
    ''' Applies paging to an open scan positioned on its first row. Example with rows r1 to r6,
    ''' startRow 2 and maxRows 3: two skips move the reader to r3, which ScanLoadReferrers copies.
    ''' The loop then adds r3, r4 and r5 and stops at i = 3, so r6 is read into a fresh row but
    ''' never added. A startRow past the last row adds nothing.
    ''' </summary>
    Private Sub LoadDataReferrers(ByVal startRow As Integer, ByVal maxRows As Integer)

        While RcdFound120 <> 0 And startRow > 0
            SkipNextReferrers()
            startRow = startRow - 1
        End While

        Dim i As Integer = 0
        If RcdFound120 <> 0 Then
            ScanLoadReferrers()
            While RcdFound120 <> 0 And i <> maxRows
                i = i + 1
                LoadRowReferrers()
                CreateNewRowReferrers()
                ScanNextReferrers()
            End While
        End If

        ' The last ScanNextReferrers sets RcdFound120 to 0 when the data runs out, so the flag is
        ' set back to 1 to report that rows were loaded; FillByReferrerGUID reads it.
        If i > 0 Then
            RcdFound120 = 1
        End If

        ScanEndReferrers()

    End Sub

    ''' <summary>
    ''' Wraps the key scan in BeginLoadData and EndLoadData and restores EnforceConstraints
    ''' afterwards, in the same way as LoadChildReferrers.
    ''' </summary>
    Private Sub LoadByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConst As Boolean = ReferrersSet.EnforceConstraints
        ReferrersSet.Referrers.BeginLoadData()
        ScanByReferrerGUID(startRow, maxRows)
        LoadDataReferrers(startRow, maxRows)
        ReferrersSet.Referrers.EndLoadData()
        ReferrersSet.EnforceConstraints = enforceConst
    End Sub

    ''' <summary>
    ''' Same wrapper for the postcode scan; rowReferrers must already hold the postcode key.
    ''' </summary>
    Private Sub LoadByReferrerPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConst As Boolean = ReferrersSet.EnforceConstraints
        ReferrersSet.Referrers.BeginLoadData()
        ScanByReferrerPostcodeGUID(startRow, maxRows)
        LoadDataReferrers(startRow, maxRows)
        ReferrersSet.Referrers.EndLoadData()
        ReferrersSet.EnforceConstraints = enforceConst
    End Sub

    ''' <summary>
    ''' Same wrapper for the title scan; rowReferrers must already hold the title key.
    ''' </summary>
    Private Sub LoadByReferrerTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConst As Boolean = ReferrersSet.EnforceConstraints
        ReferrersSet.Referrers.BeginLoadData()
        ScanByReferrerTitleGUID(startRow, maxRows)
        LoadDataReferrers(startRow, maxRows)
        ReferrersSet.Referrers.EndLoadData()
        ReferrersSet.EnforceConstraints = enforceConst
    End Sub

    ''' <summary>
    ''' Same wrapper for the referral-source scan; rowReferrers must already hold the source key.
    ''' </summary>
    Private Sub LoadByReferralSourceGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConst As Boolean = ReferrersSet.EnforceConstraints
        ReferrersSet.Referrers.BeginLoadData()
        ScanByReferralSourceGUID(startRow, maxRows)
        LoadDataReferrers(startRow, maxRows)
        ReferrersSet.Referrers.EndLoadData()
        ReferrersSet.EnforceConstraints = enforceConst
    End Sub

    ''' <summary>
    ''' Appends the working row to the Referrers table. After this, the row must not be reused,
    ''' which is why LoadDataReferrers creates a new one straight away.
    ''' </summary>
    Private Sub AddRowReferrers()
        ReferrersSet.Referrers.AddReferrersRow(rowReferrers)
    End Sub


#Region " Referrers Events "
    ''' <summary>
    ''' Raised after each successful INSERT, UPDATE or DELETE, but before Update commits. Handlers
    ''' run inside the open transaction, and an exception from them rolls back the whole Update.
    ''' </summary>
    Public Event ReferrersUpdated As ReferrersUpdateEventHandler
    Private Sub OnReferrersUpdated(ByVal e As ReferrersEventArgs)
        RaiseEvent ReferrersUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised by AfterConfirmReferrers before each statement, after the lookup columns have been
    ''' refreshed.
    ''' </summary>
    Public Event ReferrersUpdating As ReferrersUpdateEventHandler
    Private Sub OnReferrersUpdating(ByVal e As ReferrersEventArgs)
        RaiseEvent ReferrersUpdating(Me, e)
    End Sub

    Public Delegate Sub ReferrersUpdateEventHandler(ByVal sender As Object, ByVal e As ReferrersEventArgs)

    ''' <summary>
    ''' Carries the affected row and the statement type. Setting Row only changes this object: the
    ''' adapter goes on writing its own rowReferrers field.
    ''' </summary>
    Public Class ReferrersEventArgs
        Inherits System.EventArgs
        Private m_statementType As StatementType
        Private m_dataRow As ReferrersDataSet.ReferrersRow

        Public Sub New(ByVal row As ReferrersDataSet.ReferrersRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub


        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As ReferrersDataSet.ReferrersRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ReferrersDataSet.ReferrersRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
#End Region

    ''' <summary>
    ''' Disposes the DataStore created by InitializeMembers. Every public entry point calls
    ''' InitializeMembers again before dsDefault is used.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the two resource managers and resets the counters, flags, filter text and
    ''' original-value fields. It adopts a thread-published transaction only when none has been set
    ''' on this instance.
    ''' </summary>
    Private Sub Initialize()
        
        resourceManager = DeKlarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        RcdFound120 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__ReferrerCreatedOriginal = New [Object]
        m__ReferrerFirstNameOriginal = New [Object]
        m__ReferrerLastNameOriginal = New [Object]
        m__ReferrerOrganisationOriginal = New [Object]
        m__ReferrerPhone1Original = New [Object]
        m__ReferrerPhone2Original = New [Object]
        m__ReferrerFaxOriginal = New [Object]
        m__ReferrerAddressLine1Original = New [Object]
        m__ReferrerAddressLine2Original = New [Object]
        m__ReferrerProviderIDOriginal = New [Object]
        m__ReferrerEmailOriginal = New [Object]
        m__ArgusEmailAddressOriginal = New [Object]
        m__ReferrerSecureMessagingProviderOriginal = New [Object]
        m__ReferralNetUserIDOriginal = New [Object]
        m__MedicalObjectsUserIDOriginal = New [Object]
        m__ReferrerInactiveOriginal = New [Object]
        m__ReferralSourceGUIDOriginal = New [Object]
        m__ReferrerTitleGUIDOriginal = New [Object]
        m__ReferrerPostcodeGUIDOriginal = New [Object]
        m__ReferrerATAPSCodeOriginal = New [Object]
        IsModified = 0
        m_WhereString = ""
	 ' Reads the named thread data slot, so a transaction stored there on the same thread is
	 ' joined. DirectCast throws if the slot holds something other than an IDbTransaction.
	 If Transaction Is Nothing Then
            Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		 End If
    End Sub

#Region " Exceptions "

    ''' <summary>
    ''' Thrown by Fill(dataSet, referrerGUID) when no row has the requested key.
    ''' </summary>
    <Serializable()> _
    Public Class ReferrersNotFoundException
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
        ''' Serialization constructor required by the Serializable attribute, so the exception can
        ''' be rebuilt after crossing a serialization boundary.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckExtendedTableReferrers when a non-empty ReferrerTitleGUID has no Titles row.
    ''' </summary>
    <Serializable()> _
        Public Class TitlesForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' Thrown by CheckExtendedTableReferrers when a ReferrerPostcodeGUID other than Guid.Empty has
    ''' no Postcode row.
    ''' </summary>
    <Serializable()> _
        Public Class PostcodeForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' Thrown by CheckExtendedTableReferrers when a non-zero ReferrerStateID has no StateRegion
    ''' row.
    ''' </summary>
    <Serializable()> _
        Public Class StateRegionForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' Thrown by CheckIntegrityErrorsReferrers when the referrer's non-empty ReferralSourceGUID has
    ''' no ReferralSource row.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralSourceForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' General foreign-key failure thrown by CheckIntegrityErrorsReferrers when no more specific
    ''' cause was found.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' Thrown by InsertReferrers when the INSERT reports a duplicate ReferrerGUID.
    ''' </summary>
    <Serializable()> _
    Public Class ReferrersDuplicateKeyException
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
    ''' Thrown by CheckDeleteErrorsReferrers when Referral rows still reference the referrer being
    ''' deleted.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralInvalidDeleteException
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

#End Region

End Class
End Namespace
#End Region
