' Moves rows of the Referral table between a SQL Server database and a typed ReferralDataSet, and
' implements both IDataAdapter and IReferralDataAdapter. Each public Fill, FillPage,
' GetRecordCount and Update call first runs InitializeMembers to reset per-call state and build a
' DataStore, then takes connDefault from it and releases the store through Cleanup. Reads go
' through a Scan method that builds a plain, TOP or ROW_NUMBER SELECT, and LoadDataReferral copies
' each reader row into rowReferral and adds it to the set. Update walks the changed rows inside
' one transaction and sends each to InsertReferral, UpdateReferral or Delete, which check
' concurrency and keys, raise ReferralUpdating and ReferralUpdated, and run the SQL statement.
' rowReferral, the readers and the mode flags are instance fields, so two calls running at once on
' one instance would share them.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Globalization
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Data.Helpers

Namespace MPBF.SQL
    ''' <summary>
    ''' No connection outlives a call: every public entry point builds its own DataStore and
    ''' disposes it in Cleanup. Only Transaction and fillDataParameters carry over from one call to
    ''' the next.
    ''' </summary>
    Public Class ReferralDataAdapter
        Implements IDataAdapter
        Implements IReferralDataAdapter

        ''' <summary>
        ''' Sets nothing up; dsDefault, the resource managers and the readers stay Nothing until the
        ''' first public call runs InitializeMembers.
        ''' </summary>
        Public Sub New()
        End Sub

#Region "Local variables, data sources and adapters"
        ''' <summary>
        ''' The set being filled or saved. InitializeMembers puts a fresh empty ReferralDataSet
        ''' here, and each entry point then replaces it with the caller's set before any row is read
        ''' or written.
        ''' </summary>
        Private ReferralSet As ReferralDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection on every call so work joins the caller's transaction.
        ''' When it is Nothing, Initialize tries to fill it from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Working row shared by all private helpers: it carries the search key into a Scan method,
        ''' receives each loaded record, and holds the current row during Update. Helpers read it
        ''' through the field, so any method that needs a different row must assign this field
        ''' first.
        ''' </summary>
        Private rowReferral As ReferralDataSet.ReferralRow
        ''' <summary>
        ''' Created lazily by GetFillParameters; Fill reads only element 0 and only when its Value
        ''' has been set.
        ''' </summary>
        Private fillDataParameters() As DbParameter
        ''' <summary>
        ''' Column list under the alias TM1, in the order ScanLoadReferral reads it by ordinal 0 to
        ''' 13. Reordering or inserting a column here shifts every ordinal in ScanLoadReferral, so
        ''' both must change together.
        ''' </summary>
        Private ReadOnly m_SelectString60 As String = "TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID]"

        ''' <summary>
        ''' Must run before any other helper in a call: Initialize resets the flags, originals and
        ''' resource managers, and only then is the DataStore built from
        ''' Configuration.ConnectionString with the SQL Server 2005 handler and the shared
        ''' transaction slot name.
        ''' </summary>
        Private Sub InitializeMembers()
            ReferralSet = New ReferralDataSet
            Initialize()
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Setting this makes every later call open its connection inside the given transaction.
        ''' After Initialize has copied a non-Nothing value from the thread slot, that value stays
        ''' here for later calls until it is set again.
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
        ''' Reading always yields Passthrough and an assigned value is dropped; columns are copied
        ''' by fixed names in ScanLoadReferral, not through mappings.
        ''' </summary>
        Public Property MissingMappingAction As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                'Not implemented
            End Set
        End Property

        ''' <summary>
        ''' Reading always yields Ignore and an assigned value is dropped; rows only ever enter
        ''' through the typed ReferralRow, so no schema is added to the target set.
        ''' </summary>
        Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                'Not implemented
            End Set
        End Property

        ''' <summary>
        ''' A new empty collection is built on every read, so entries a caller adds to the returned
        ''' collection are not there on the next read.
        ''' </summary>
        Public ReadOnly Property TableMappings As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim result As ITableMappingCollection
                Dim tableMappingCollection As New DataTableMappingCollection
                result = tableMappingCollection
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Runs no query and ignores schemaType: it returns the tables the set already holds. For a
        ''' set with one table, the array is declared with upper bound Count - 1 = 0, giving one
        ''' slot, and CopyTo fills it.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)

            Return dataTables
        End Function

        ''' <summary>
        ''' Reads the ReferralGUID column of the record and delegates to the key overload; the
        ''' column must hold a Guid, otherwise CType raises InvalidCastException before any database
        ''' work.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ReferralDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("ReferralGUID"), Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload but for a DataRow, so a row from another set can be
        ''' reloaded by its key.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ReferralDataSet, ByVal dataRecord As DataRow) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("ReferralGUID"), Guid))
        End Function

        ''' <summary>
        ''' Delegates to FillByReferralGUID and turns a False result into ReferralNotFoundException,
        ''' whose message formats the "inex" resource with the table's display name. Returns 0
        ''' whether or not the row was added.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ReferralDataSet, ByVal referralGUID As Guid) As Integer Implements IReferralDataAdapter.Fill
            If Not (FillByReferralGUID(dataSet, referralGUID)) Then
                Throw New ReferralNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referral")))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Once GetFillParameters has been called and its Value set, Fill loads only the referral
        ''' whose ReferralGUID is in that Value. The Value must be a Guid or its string form, and
        ''' ReferralNotFoundException is thrown if no such referral exists. Otherwise every referral
        ''' is loaded. The return value is always 0.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ReferralDataSet) As Integer Implements IReferralDataAdapter.Fill
            ' Both the array and its first Value must be non-Nothing. The Value goes through
            ' ToString into the Guid constructor, so a string not in a Guid format raises
            ' FormatException before any query runs, and this path returns without the full scan
            ' below.
            If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
                Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))
                Return 0
            End If
            ' InitializeMembers runs inside the Try here, so Cleanup in Finally still runs if
            ' opening the connection fails.
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                ' startRow 0 with maxRows -1 selects the unpaged SELECT in ScanStartReferral and
                ' lets LoadDataReferral's loop run to the end of the reader, loading every
                ' referral.
                LoadChildReferral(0, -1)

                ' Rows added by AddReferralRow are in the Added state; AcceptChanges marks them
                ' Unchanged so a later Update does not try to insert them again. It also accepts
                ' any edits the caller had pending in the same set.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Returns True when a row with the key was loaded. The result comes from the RcdFound60
        ''' field, which keeps its value after Cleanup because Cleanup only disposes the DataStore.
        ''' </summary>
        Public Overridable Function FillByReferralGUID(ByVal dataSet As ReferralDataSet, ByVal referralGUID As Guid) As Boolean Implements IReferralDataAdapter.FillByReferralGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                ' The key travels in a new detached row because ScanByReferralGUID reads its
                ' parameter from rowReferral("ReferralGUID"). ScanLoadReferral then overwrites
                ' this same row with the found record, and LoadDataReferral adds it to the table.
                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ReferralGUID = referralGUID

                LoadByReferralGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' LoadDataReferral leaves RcdFound60 at 1 when at least one row was loaded, and at 0
            ' when the reader was empty.
            If RcdFound60 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Loads every referral with the given reason, ordered by ReferralGUID. No match leaves the
        ''' set as it was and still returns 0; unlike the key lookup, nothing is thrown.
        ''' </summary>
        Public Overridable Function FillByReferralReasonGUID(ByVal dataSet As ReferralDataSet, ByVal referralReasonGUID As Guid) As Integer Implements IReferralDataAdapter.FillByReferralReasonGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ReferralReasonGUID = referralReasonGUID

                LoadByReferralReasonGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' startRow is the number of matching rows to skip and maxRows the page size. With startRow
        ''' 20 and maxRows 10, ScanByReferralReasonGUID asks for ROW_NUMBER 21 to 30 in ReferralGUID
        ''' order; with startRow 0 it uses TOP 10 instead.
        ''' </summary>
        Public Overridable Function FillPageByReferralReasonGUID(ByVal dataSet As ReferralDataSet, ByVal referralReasonGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByReferralReasonGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ReferralReasonGUID = referralReasonGUID

                LoadByReferralReasonGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Opens and releases its own DataStore around the count, so it can be called between fills
        ''' without touching the dataset.
        ''' </summary>
        Public Overridable Function GetRecordCountByReferralReasonGUID(ByVal referralReasonGUID As Guid) As Integer Implements IReferralDataAdapter.GetRecordCountByReferralReasonGUID

            Dim result As Integer

            Try
                InitializeMembers()
                result = GetInternalRecordCountByReferralReasonGUID(referralReasonGUID)
            Finally
                Cleanup()
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Expects InitializeMembers to have run, since it uses dsDefault. The count is kept in the
        ''' recordCount field as well as returned.
        ''' </summary>
        Private Function GetInternalRecordCountByReferralReasonGUID(ByVal referralReasonGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' WITH (NOLOCK) reads without taking shared locks, so the count can include rows other
            ' transactions have not yet committed.
            cmReferralSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referral] WITH (NOLOCK) WHERE [ReferralReasonGUID] = @ReferralReasonGUID ", False)
            ' The parameter is added only when the command comes back with none, so a command that
            ' already carries @ReferralReasonGUID is not given a second one.
            If cmReferralSelect1.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.Guid))
            End If
            cmReferralSelect1.SetParameterGuid(0, referralReasonGUID)
            ReferralSelect1 = cmReferralSelect1.FetchData()
            ' A NULL in the first column counts as 0 rather than failing in GetInt32.
            If ReferralSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CType(ReferralSelect1.GetInt32(0), Integer)
            End If
            ReferralSelect1.Close()

            Return recordCount
        End Function


        Public Overridable Function FillByReferrerGUID(ByVal dataSet As ReferralDataSet, ByVal referrerGUID As Guid) As Integer Implements IReferralDataAdapter.FillByReferrerGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ReferrerGUID = referrerGUID

                LoadByReferrerGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByReferrerGUID; the same startRow and maxRows rules as the other
        ''' FillPage methods apply, with ReferralGUID as the sort key that keeps pages stable.
        ''' </summary>
        Public Overridable Function FillPageByReferrerGUID(ByVal dataSet As ReferralDataSet, ByVal referrerGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByReferrerGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ReferrerGUID = referrerGUID

                LoadByReferrerGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts through GetInternalRecordCountByReferrerGUID with its own DataStore; like the
        ''' fill, NULL referrers are not counted.
        ''' </summary>
        Public Overridable Function GetRecordCountByReferrerGUID(ByVal referrerGUID As Guid) As Integer Implements IReferralDataAdapter.GetRecordCountByReferrerGUID

            Dim result As Integer

            Try
                InitializeMembers()
                result = GetInternalRecordCountByReferrerGUID(referrerGUID)
            Finally
                Cleanup()
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Same shape as the other count helpers but uses cmReferralSelect2 and ReferralSelect2, so
        ''' it does not disturb the reader of another count.
        ''' </summary>
        Private Function GetInternalRecordCountByReferrerGUID(ByVal referrerGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmReferralSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referral] WITH (NOLOCK) WHERE [ReferrerGUID] = @ReferrerGUID ", False)
            If cmReferralSelect2.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            cmReferralSelect2.SetParameterGuid(0, referrerGUID)
            ReferralSelect2 = cmReferralSelect2.FetchData()
            If ReferralSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CType(ReferralSelect2.GetInt32(0), Integer)
            End If
            ReferralSelect2.Close()

            Return recordCount
        End Function


        ''' <summary>
        ''' Loads all referrals of one client. A client with no referrals leaves the set unchanged
        ''' and returns 0.
        ''' </summary>
        Public Overridable Function FillByClientGUID(ByVal dataSet As ReferralDataSet, ByVal clientGUID As Guid) As Integer Implements IReferralDataAdapter.FillByClientGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ClientGUID = clientGUID

                LoadByClientGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByClientGUID. A page past the end, for example startRow 50 when only
        ''' 40 rows match, loads nothing and returns 0.
        ''' </summary>
        Public Overridable Function FillPageByClientGUID(ByVal dataSet As ReferralDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByClientGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.ClientGUID = clientGUID

                LoadByClientGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Pairs with FillPageByClientGUID so a caller can work out the page count: with 45 matches
        ''' and maxRows 10 there are five pages, the last holding five rows.
        ''' </summary>
        Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IReferralDataAdapter.GetRecordCountByClientGUID

            Dim result As Integer

            Try
                InitializeMembers()
                result = GetInternalRecordCountByClientGUID(clientGUID)
            Finally
                Cleanup()
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Uses cmReferralSelect3 and ReferralSelect3, so the field pairs of the other counts are
        ''' left alone.
        ''' </summary>
        Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmReferralSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referral] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If cmReferralSelect3.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmReferralSelect3.SetParameterGuid(0, clientGUID)
            ReferralSelect3 = cmReferralSelect3.FetchData()
            If ReferralSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CType(ReferralSelect3.GetInt32(0), Integer)
            End If
            ReferralSelect3.Close()

            Return recordCount
        End Function


        ''' <summary>
        ''' InsuranceTypeID is an Integer key, so the whole chain uses Int32 parameters and
        ''' SetParameter instead of the Guid forms.
        ''' </summary>
        Public Overridable Function FillByInsuranceTypeID(ByVal dataSet As ReferralDataSet, ByVal insuranceTypeID As Integer) As Integer Implements IReferralDataAdapter.FillByInsuranceTypeID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.InsuranceTypeID = insuranceTypeID

                LoadByInsuranceTypeID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByInsuranceTypeID with the same skip-and-take rules as the other
        ''' FillPage methods.
        ''' </summary>
        Public Overridable Function FillPageByInsuranceTypeID(ByVal dataSet As ReferralDataSet, ByVal insuranceTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPageByInsuranceTypeID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet

                rowReferral = ReferralSet.Referral.NewReferralRow
                rowReferral.InsuranceTypeID = insuranceTypeID

                LoadByInsuranceTypeID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts referrals of one insurance type within its own DataStore lifetime.
        ''' </summary>
        Public Overridable Function GetRecordCountByInsuranceTypeID(ByVal insuranceTypeID As Integer) As Integer Implements IReferralDataAdapter.GetRecordCountByInsuranceTypeID

            Dim result As Integer

            Try
                InitializeMembers()
                result = GetInternalRecordCountByInsuranceTypeID(insuranceTypeID)
            Finally
                Cleanup()
            End Try

            Return result
        End Function

        Private Function GetInternalRecordCountByInsuranceTypeID(ByVal insuranceTypeID As Integer) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmReferralSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referral] WITH (NOLOCK) WHERE [InsuranceTypeID] = @InsuranceTypeID ", False)
            If cmReferralSelect4.IDbCommand.Parameters.Count = 0 Then
                ' Registered as DbType.Int32 to match the integer column; a Guid parameter here
                ' would not compare with InsuranceTypeID.
                cmReferralSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
            End If
            cmReferralSelect4.SetParameter(0, insuranceTypeID)
            ReferralSelect4 = cmReferralSelect4.FetchData()
            If ReferralSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CType(ReferralSelect4.GetInt32(0), Integer)
            End If
            ReferralSelect4.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' A ReferralDataSet is filled in place; any other DataSet is filled through a new
        ''' ReferralDataSet and merged.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer
            ' TryCast gives Nothing both for a Nothing argument and for a DataSet of another type,
            ' so the ElseIf has to test the argument itself to tell the two apart.
            Me.ReferralSet = TryCast(dataSet, ReferralDataSet)
            If Not Me.ReferralSet Is Nothing Then
                Return Me.Fill(Me.ReferralSet)
            ElseIf dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            Else
                ' Another DataSet type is filled through a fresh ReferralDataSet and then merged;
                ' Merge adds the Referral table to the caller's set when it is missing and copies
                ' the loaded rows in.
                Me.ReferralSet = New ReferralDataSet
                Me.Fill(Me.ReferralSet)
                dataSet.Merge(Me.ReferralSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Private explicit implementation that sends IDataAdapter callers to the overridable
        ''' Fill(DataSet), so a subclass override also applies to them.
        ''' </summary>
        Private Function Fill1(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill
            Return Fill(dataSet)
        End Function

        ''' <summary>
        ''' Routes IReferralDataAdapter.Fill(DataSet) to the same overridable method as the
        ''' IDataAdapter form.
        ''' </summary>
        Private Function Fill2(ByVal dataSet As DataSet) As Integer Implements IReferralDataAdapter.Fill
            Return Fill(dataSet)
        End Function



        ''' <summary>
        ''' Unfiltered paged load; unlike Fill, it never looks at fillDataParameters.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As ReferralDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ReferralSet = dataSet
                LoadChildReferral(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts the whole table inside its own InitializeMembers and Cleanup pair.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IReferralDataAdapter.GetRecordCount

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

            ' There is no WHERE clause, so unlike the filtered counts no parameter is added.
            cmReferralSelect5 = connDefault.GetCommand("SELECT COUNT(*) FROM [Referral] WITH (NOLOCK) ", False)
            ReferralSelect5 = cmReferralSelect5.FetchData()
            If ReferralSelect5.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CType(ReferralSelect5.GetInt32(0), Integer)
            End If
            ReferralSelect5.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' Builds the parameter once and returns the same array afterwards, so a Value the caller
        ''' sets on element 0 is still there when Fill runs. The SqlClient provider must be
        ''' registered with DbProviderFactories, or GetFactory throws.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If Me.fillDataParameters Is Nothing Then
                Dim parameter As DbParameter
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

                parameter = factory.CreateParameter()
                parameter.ParameterName = "ReferralGUID"
                parameter.DbType = DbType.Guid

                Me.fillDataParameters = New DbParameter() {parameter}
            End If
            Return Me.fillDataParameters
        End Function

        ''' <summary>
        ''' Always returns 0, however many rows were written. Only the Referral table of a
        ''' ReferralDataSet is processed.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer
            InitializeMembers()

            ' A DataSet of another type gives Nothing here and, like Nothing, reaches the
            ' ArgumentException below.
            Me.ReferralSet = TryCast(dataSet, ReferralDataSet)

            ' The connection is taken before the type check, so the Else branch still needs
            ' Cleanup to release the store.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not Me.ReferralSet Is Nothing Then
                Try
                    ' Every row statement of this call runs in this one transaction; nothing is
                    ' committed until the loop finishes without an exception.
                    connDefault.BeginTransaction()

                    For Each rowReferral As ReferralDataSet.ReferralRow In Me.ReferralSet.Referral
                        ' The loop variable is copied into the field because ReadRowReferral, the
                        ' SQL helpers and the events all read Me.rowReferral.
                        Me.rowReferral = rowReferral

                        ' Rows with no pending change are skipped, so unchanged rows cost no
                        ' database round trip.
                        If (Helpers.IsRowChanged(Me.rowReferral)) Then
                            ReadRowReferral()

                            ' Added rows are inserted; of the rest, rows ReadRowReferral marked
                            ' for removal through _Gxremove are deleted and all others are
                            ' updated.
                            If Me.rowReferral.RowState = DataRowState.Added Then
                                InsertReferral()
                            Else
                                If Me._Gxremove Then
                                    [Delete]()
                                Else
                                    UpdateReferral()
                                End If
                            End If
                        End If
                    Next

                    connDefault.Commit()
                    ' Runs only after a successful commit: updated and inserted rows become
                    ' Unchanged and deleted rows leave the table.
                    dataSet.AcceptChanges()
                Catch exception As Exception
                    ' Undoes the statements of earlier rows in the loop; AcceptChanges is never
                    ' reached, so the rows keep their Added, Modified or Deleted states.
                    connDefault.Rollback()
                    Throw exception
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
        ''' Sends IDataAdapter.Update to the overridable Update so overrides apply.
        ''' </summary>
        Private Function Update1(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Return Update(dataSet)
        End Function

        ''' <summary>
        ''' Sends IReferralDataAdapter.Update to the same overridable Update.
        ''' </summary>
        Private Function Update2(ByVal dataSet As DataSet) As Integer Implements IReferralDataAdapter.Update
            Return Update(dataSet)
        End Function


        ''' <summary>
        ''' Fills the derived remaining-visits column before the row is added to the table, so it
        ''' arrives with that value set.
        ''' </summary>
        Private Sub LoadRowReferral()
            OnLoadActionsReferral()
            AddRowReferral()
        End Sub

        ''' <summary>
        ''' Captures the values CheckOptimisticConcurrencyReferral compares with the database and
        ''' sets Gx_mode and _Gxremove from the row state. Must run before InsertReferral,
        ''' UpdateReferral or Delete.
        ''' </summary>
        Private Sub ReadRowReferral()
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowReferral.RowState)
            ' A deleted DataRow has no current version, and ADO.NET throws when one is read or
            ' written, so deleted rows skip the date reset.
            If rowReferral.RowState <> DataRowState.Deleted Then
                ' The current ReferralDate is passed through ResetTimeObject before it is written;
                ' the original version captured below is not changed.
                rowReferral("ReferralDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(rowReferral("ReferralDate"))
            End If
            ' An Added row has no Original version, and asking for one throws, so inserts take
            ' their current values as the originals.
            If rowReferral.RowState <> DataRowState.Added Then
                Me.m__IsCurrentReferralOriginal = rowReferral("IsCurrentReferral", DataRowVersion.Original)
                Me.m__ReferralDurationNoOfVisitsOriginal = rowReferral("ReferralDurationNoOfVisits", DataRowVersion.Original)
                Me.m__EAPReferralQtyUsedOriginal = rowReferral("EAPReferralQtyUsed", DataRowVersion.Original)
                Me.m__EAPReferralNumberOriginal = rowReferral("EAPReferralNumber", DataRowVersion.Original)
                Me.m__ReferralDetailsOriginal = rowReferral("ReferralDetails", DataRowVersion.Original)
                Me.m__ReferralDateOriginal = rowReferral("ReferralDate", DataRowVersion.Original)
                Me.m__ReferralDurationMonthsOriginal = rowReferral("ReferralDurationMonths", DataRowVersion.Original)
                Me.m__ReferralOrderNoOriginal = rowReferral("ReferralOrderNo", DataRowVersion.Original)
                Me.m__ReferralATAPSNoOriginal = rowReferral("ReferralATAPSNo", DataRowVersion.Original)
                Me.m__ClientGUIDOriginal = rowReferral("ClientGUID", DataRowVersion.Original)
                Me.m__InsuranceTypeIDOriginal = rowReferral("InsuranceTypeID", DataRowVersion.Original)
                Me.m__ReferrerGUIDOriginal = rowReferral("ReferrerGUID", DataRowVersion.Original)
                Me.m__ReferralReasonGUIDOriginal = rowReferral("ReferralReasonGUID", DataRowVersion.Original)
            Else
                Me.m__IsCurrentReferralOriginal = rowReferral("IsCurrentReferral")
                Me.m__ReferralDurationNoOfVisitsOriginal = rowReferral("ReferralDurationNoOfVisits")
                Me.m__EAPReferralQtyUsedOriginal = rowReferral("EAPReferralQtyUsed")
                Me.m__EAPReferralNumberOriginal = rowReferral("EAPReferralNumber")
                Me.m__ReferralDetailsOriginal = rowReferral("ReferralDetails")
                Me.m__ReferralDateOriginal = rowReferral("ReferralDate")
                Me.m__ReferralDurationMonthsOriginal = rowReferral("ReferralDurationMonths")
                Me.m__ReferralOrderNoOriginal = rowReferral("ReferralOrderNo")
                Me.m__ReferralATAPSNoOriginal = rowReferral("ReferralATAPSNo")
                Me.m__ClientGUIDOriginal = rowReferral("ClientGUID")
                Me.m__InsuranceTypeIDOriginal = rowReferral("InsuranceTypeID")
                Me.m__ReferrerGUIDOriginal = rowReferral("ReferrerGUID")
                Me.m__ReferralReasonGUIDOriginal = rowReferral("ReferralReasonGUID")
            End If
            Me._Gxremove = (rowReferral.RowState = DataRowState.Deleted)
            If Me._Gxremove Then
                ' The working row is swapped for the row CloneOriginalDataRow returns, so Delete
                ' can still read ReferralGUID and the other columns without reading the deleted
                ' row itself.
                rowReferral = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowReferral), ReferralDataSet.ReferralRow)
            End If
        End Sub

        ''' <summary>
        ''' Derives EAPReferralQtyRemaining as visits minus used: 10 visits with 3 used gives 7. If
        ''' either input is NULL the column keeps whatever it held. The same formula sits in
        ''' OnLoadActionsReferral, CheckExtendedTableReferral and OnDeleteControlsReferral, so a
        ''' change must reach all four.
        ''' </summary>
        Private Sub LoadReferral()
            If (Not rowReferral.IsReferralDurationNoOfVisitsNull AndAlso Not rowReferral.IsEAPReferralQtyUsedNull) Then
                rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
            End If

        End Sub

        ''' <summary>
        ''' Run by LoadRowReferral for each loaded row, so a filled row already has its remaining
        ''' quantity; with 5 visits and 5 used it gets 0.
        ''' </summary>
        Private Sub OnLoadActionsReferral()
            If (Not rowReferral.IsReferralDurationNoOfVisitsNull AndAlso Not rowReferral.IsEAPReferralQtyUsedNull) Then
                rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
            End If

        End Sub

        ''' <summary>
        ''' Run before insert and update: recomputes the derived column, then rejects a Guid.Empty
        ''' ReferralGUID or ClientGUID with EmptyNotAllowedException before any SQL is sent.
        ''' </summary>
        Private Sub CheckExtendedTableReferral()
            If (Not rowReferral.IsReferralDurationNoOfVisitsNull AndAlso Not rowReferral.IsEAPReferralQtyUsedNull) Then
                rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
            End If
            ' The message formats the "notnullempty" resource with the column's display name, so
            ' the caller sees which key was rejected.
            If (System.Guid.Empty.Equals(rowReferral.ReferralGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), New Object() {"Referral GUID"}))
            End If
            If (System.Guid.Empty.Equals(rowReferral.ClientGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), New Object() {"Client GUID"}))
            End If
        End Sub

        ''' <summary>
        ''' Called only after an insert or update reports ForeignKeyError. It looks up each parent
        ''' in the order Client, Referrers, ReferralReason, InsuranceType and throws the exception
        ''' of the first one missing; if every parent exists, the generic exception at the end is
        ''' thrown, so this method never returns normally.
        ''' </summary>
        Private Sub CheckIntegrityErrorsReferral()
            Dim readerClient As IDataReader = Nothing


            ' The client is always looked up: CheckExtendedTableReferral has already rejected an
            ' empty ClientGUID, so a value is always present.
            Dim cmdClientCheck As ReadWriteCommand = connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If cmdClientCheck.IDbCommand.Parameters.Count = 0 Then
                cmdClientCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmdClientCheck.SetParameterGuid(0, rowReferral("ClientGUID"))
            readerClient = cmdClientCheck.FetchData()
            If Not cmdClientCheck.HasMoreRows Then
                readerClient.Close()
                Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
            Else
                readerClient.Close()
            End If
            Dim readerReferrers As IDataReader = Nothing


            ' A NULL or Guid.Empty referrer is treated as "no referrer" and not looked up, so it
            ' can never raise ReferrersForeignKeyNotFoundException.
            If Not rowReferral.IsReferrerGUIDNull Then
                If Not System.Guid.Empty.Equals(rowReferral.ReferrerGUID) Then
                    Dim cmdReferrersCheck As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferrerGUID] FROM [Referrers] WITH (NOLOCK) WHERE [ReferrerGUID] = @ReferrerGUID ", False)
                    If cmdReferrersCheck.IDbCommand.Parameters.Count = 0 Then
                        cmdReferrersCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
                    End If
                    cmdReferrersCheck.SetParameterGuid(0, rowReferral("ReferrerGUID"))
                    readerReferrers = cmdReferrersCheck.FetchData()

                    If Not cmdReferrersCheck.HasMoreRows Then
                        If Not rowReferral.ReferrerGUID.Equals(System.Guid.Empty) Then
                            readerReferrers.Close()
                            Throw New ReferrersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Referrers")))
                        End If
                    End If
                    readerReferrers.Close()
                End If
            End If
            Dim readerReferralReason As IDataReader = Nothing


            ' Same rule as for the referrer: only a non-NULL, non-empty reason is looked up in
            ' ReferralReason.
            If Not rowReferral.IsReferralReasonGUIDNull Then
                If Not System.Guid.Empty.Equals(rowReferral.ReferralReasonGUID) Then
                    Dim cmdReferralReasonCheck As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferralReasonGUID] FROM [ReferralReason] WITH (NOLOCK) WHERE [ReferralReasonGUID] = @ReferralReasonGUID ", False)
                    If cmdReferralReasonCheck.IDbCommand.Parameters.Count = 0 Then
                        cmdReferralReasonCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.Guid))
                    End If
                    cmdReferralReasonCheck.SetParameterGuid(0, rowReferral("ReferralReasonGUID"))
                    readerReferralReason = cmdReferralReasonCheck.FetchData()

                    If Not cmdReferralReasonCheck.HasMoreRows Then
                        If Not rowReferral.ReferralReasonGUID.Equals(System.Guid.Empty) Then
                            readerReferralReason.Close()
                            Throw New ReferralReasonForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralReason")))
                        End If
                    End If
                    readerReferralReason.Close()
                End If
            End If
            Dim readerInsuranceType As IDataReader = Nothing


            If Not rowReferral.IsInsuranceTypeIDNull Then
                Dim cmdInsuranceTypeCheck As ReadWriteCommand = connDefault.GetCommand("SELECT [InsuranceTypeID] FROM [InsuranceType] WITH (NOLOCK) WHERE [InsuranceTypeID] = @InsuranceTypeID ", False)
                If cmdInsuranceTypeCheck.IDbCommand.Parameters.Count = 0 Then
                    cmdInsuranceTypeCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
                End If
                cmdInsuranceTypeCheck.SetParameter(0, rowReferral("InsuranceTypeID"))
                readerInsuranceType = cmdInsuranceTypeCheck.FetchData()

                ' An InsuranceTypeID of 0 is exempt: with no InsuranceType row 0 it does not raise
                ' the specific exception and falls through to the generic one. An ID of 5 with no
                ' row raises InsuranceTypeForeignKeyNotFoundException.
                If Not cmdInsuranceTypeCheck.HasMoreRows AndAlso Not 0 = rowReferral.InsuranceTypeID Then
                    readerInsuranceType.Close()
                    Throw New InsuranceTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("InsuranceType")))
                End If
                readerInsuranceType.Close()
            End If
            ' Inside this class the name resolves to the nested ForeignKeyNotFoundException, which
            ' derives from the Deklarit type, so handlers for either type catch it.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

        End Sub

        ''' <summary>
        ''' Reloads the row with rowReferral's ReferralGUID into rowReferral itself and sets
        ''' RcdFound60 to 1 or 0; a missing row leaves the row's values unchanged.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmdKey As System.Data.IDataReader = Nothing

            Dim cmdRecordSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferralGUID], [IsCurrentReferral], [ReferralDurationNoOfVisits], [EAPReferralQtyUsed], [EAPReferralNumber], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralOrderNo], [ReferralATAPSNo], [ClientGUID], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID] FROM [Referral] WITH (NOLOCK) WHERE [ReferralGUID] = @ReferralGUID ", False)
            If cmdRecordSelect.IDbCommand.Parameters.Count = 0 Then
                cmdRecordSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
            End If
            cmdRecordSelect.SetParameterGuid(0, rowReferral("ReferralGUID"))
            cmdKey = cmdRecordSelect.FetchData()
            If cmdRecordSelect.HasMoreRows Then
                RcdFound60 = 1
                rowReferral("ReferralGUID") = CType(dsDefault.Db.GetGuidNE(cmdKey, 0), Object)
                rowReferral("IsCurrentReferral") = CType(dsDefault.Db.GetBoolean(cmdKey, 1), Object)
                rowReferral("ReferralDurationNoOfVisits") = CType(dsDefault.Db.GetInt32(cmdKey, 2), Object)
                rowReferral("EAPReferralQtyUsed") = CType(dsDefault.Db.GetInt32(cmdKey, 3), Object)
                rowReferral("EAPReferralNumber") = CType(dsDefault.Db.GetString(cmdKey, 4), Object)
                rowReferral("ReferralDetails") = CType(dsDefault.Db.GetString(cmdKey, 5), Object)
                rowReferral("ReferralDate") = CType(dsDefault.Db.GetDateTime(cmdKey, 6), Object)
                rowReferral("ReferralDurationMonths") = CType(dsDefault.Db.GetInt32(cmdKey, 7), Object)
                rowReferral("ReferralOrderNo") = CType(dsDefault.Db.GetString(cmdKey, 8), Object)
                rowReferral("ReferralATAPSNo") = CType(dsDefault.Db.GetString(cmdKey, 9), Object)
                rowReferral("ClientGUID") = CType(dsDefault.Db.GetGuidNE(cmdKey, 10), Object)
                rowReferral("InsuranceTypeID") = CType(dsDefault.Db.GetInt32(cmdKey, 11), Object)
                rowReferral("ReferrerGUID") = CType(dsDefault.Db.GetGuidNE(cmdKey, 12), Object)
                rowReferral("ReferralReasonGUID") = CType(dsDefault.Db.GetGuidNE(cmdKey, 13), Object)
                ' Gx_mode is saved and set to Select so LoadReferral runs in read mode, then
                ' restored so the caller's insert, update or delete mode survives.
                sMode60 = Gx_mode
                Gx_mode = StatementType.Select
                LoadReferral()
                Gx_mode = sMode60
            Else
                RcdFound60 = 0
            End If
            cmdKey.Close()
        End Sub

        ''' <summary>
        ''' Skipped for inserts. For update and delete, the SELECT WITH (UPDLOCK) holds an update
        ''' lock until the transaction ends, so no other writer can change the row between this
        ''' check and the statement that follows.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyReferral()
            If Not (Gx_mode = StatementType.Insert) Then
                Dim cmdRecordLock As ReadWriteCommand = connDefault.GetCommand("SELECT [ReferralGUID], [IsCurrentReferral], [ReferralDurationNoOfVisits], [EAPReferralQtyUsed], [EAPReferralNumber], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralOrderNo], [ReferralATAPSNo], [ClientGUID], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID] FROM [Referral] WITH (UPDLOCK) WHERE [ReferralGUID] = @ReferralGUID ", False)
                If cmdRecordLock.IDbCommand.Parameters.Count = 0 Then
                    cmdRecordLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
                End If
                cmdRecordLock.SetParameterGuid(0, rowReferral("ReferralGUID"))
                Dim reader As IDataReader = cmdRecordLock.FetchData()
                ' If the row cannot be locked, the call fails with ReferralDataLockedException and
                ' the open reader is closed first.
                If cmdRecordLock.Locked Then
                    reader.Close()
                    Throw New ReferralDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Referral")))
                End If
                ' _Condition collects the result of three grouped tests; any difference throws
                ' ReferralDataChangedException. If another user changed ReferralOrderNo from "A"
                ' to "B" after this set was filled, the original "A" no longer equals "B" and the
                ' update is refused.
                _Condition = False
                ' A missing row also counts as changed. OrElse stops at Not HasMoreRows, and the
                ' later tests start with _Condition OrElse, so none of the Get calls run against
                ' an empty reader.
                If Not cmdRecordLock.HasMoreRows OrElse (Not Me.m__IsCurrentReferralOriginal.Equals(CType(dsDefault.Db.GetBoolean(reader, 1), Object)) OrElse Not Me.m__ReferralDurationNoOfVisitsOriginal.Equals(CType(dsDefault.Db.GetInt32(reader, 2), Object)) OrElse Not Me.m__EAPReferralQtyUsedOriginal.Equals(CType(dsDefault.Db.GetInt32(reader, 3), Object)) OrElse Not StringUtil.ObjectStringEquals(Me.m__EAPReferralNumberOriginal, CType(dsDefault.Db.GetString(reader, 4), Object)) OrElse Not StringUtil.ObjectStringEquals(Me.m__ReferralDetailsOriginal, CType(dsDefault.Db.GetString(reader, 5), Object))) Then
                    _Condition = True
                End If
                ' Dates go through DateTimeUtil.ObjectDateEquals and strings through
                ' StringUtil.ObjectStringEquals instead of plain Equals.
                If _Condition OrElse (Not Deklarit.Utils.DateTimeUtil.ObjectDateEquals(Me.m__ReferralDateOriginal, CType(dsDefault.Db.GetDateTime(reader, 6), Object)) OrElse Not Me.m__ReferralDurationMonthsOriginal.Equals(CType(dsDefault.Db.GetInt32(reader, 7), Object)) OrElse Not StringUtil.ObjectStringEquals(Me.m__ReferralOrderNoOriginal, CType(dsDefault.Db.GetString(reader, 8), Object)) OrElse Not StringUtil.ObjectStringEquals(Me.m__ReferralATAPSNoOriginal, CType(dsDefault.Db.GetString(reader, 9), Object)) OrElse Not Me.m__ClientGUIDOriginal.Equals(CType(dsDefault.Db.GetGuidNE(reader, 10), Object))) Then
                    _Condition = True
                End If
                If _Condition OrElse (Not Me.m__InsuranceTypeIDOriginal.Equals(CType(dsDefault.Db.GetInt32(reader, 11), Object)) OrElse Not Me.m__ReferrerGUIDOriginal.Equals(CType(dsDefault.Db.GetGuidNE(reader, 12), Object)) OrElse Not Me.m__ReferralReasonGUIDOriginal.Equals(CType(dsDefault.Db.GetGuidNE(reader, 13), Object))) Then
                    reader.Close()
                    Throw New ReferralDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Referral")))
                End If
                reader.Close()
            End If
        End Sub

        ''' <summary>
        ''' Order matters: the concurrency check, the empty-key checks and the ReferralUpdating
        ''' event all run before the INSERT, so a handler or a check can stop the row before it
        ''' reaches the database. CheckOptimisticConcurrencyReferral does nothing when Gx_mode is
        ''' Insert.
        ''' </summary>
        Private Sub InsertReferral()
            CheckOptimisticConcurrencyReferral()
            CheckExtendedTableReferral()
            AfterConfirmReferral()
            ' Parameters are added in column order and set by index 0 to 13 below; index and Add
            ' order must stay aligned.
            Dim cmdRecordInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Referral] ([ReferralGUID], [IsCurrentReferral], [ReferralDurationNoOfVisits], [EAPReferralQtyUsed], [EAPReferralNumber], [ReferralDetails], [ReferralDate], [ReferralDurationMonths], [ReferralOrderNo], [ReferralATAPSNo], [ClientGUID], [InsuranceTypeID], [ReferrerGUID], [ReferralReasonGUID]) VALUES (@ReferralGUID, @IsCurrentReferral, @ReferralDurationNoOfVisits, @EAPReferralQtyUsed, @EAPReferralNumber, @ReferralDetails, @ReferralDate, @ReferralDurationMonths, @ReferralOrderNo, @ReferralATAPSNo, @ClientGUID, @InsuranceTypeID, @ReferrerGUID, @ReferralReasonGUID)", False)
            If cmdRecordInsert.IDbCommand.Parameters.Count = 0 Then
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsCurrentReferral", DbType.Boolean))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDurationNoOfVisits", DbType.Int32))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EAPReferralQtyUsed", DbType.Int32))
                ' The 50 on the three string parameters sets their size; ReferralDetails is added
                ' without one.
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EAPReferralNumber", DbType.AnsiString, 50))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDetails", DbType.AnsiString))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDate", DbType.Date))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDurationMonths", DbType.Int32))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralOrderNo", DbType.AnsiString, 50))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralATAPSNo", DbType.AnsiString, 50))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
                cmdRecordInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.Guid))
            End If
            cmdRecordInsert.ErrorMask = cmdRecordInsert.ErrorMask Or CType(2, ErrorMask)
            cmdRecordInsert.ErrorMask = cmdRecordInsert.ErrorMask Or CType(16, ErrorMask)
            cmdRecordInsert.SetParameterGuid(0, rowReferral("ReferralGUID"))
            cmdRecordInsert.SetParameter(1, rowReferral("IsCurrentReferral"))
            cmdRecordInsert.SetParameter(2, rowReferral("ReferralDurationNoOfVisits"))
            cmdRecordInsert.SetParameter(3, rowReferral("EAPReferralQtyUsed"))
            cmdRecordInsert.SetParameter(4, rowReferral("EAPReferralNumber"))
            cmdRecordInsert.SetParameter(5, rowReferral("ReferralDetails"))
            cmdRecordInsert.SetParameterDateObject(6, rowReferral("ReferralDate"))
            cmdRecordInsert.SetParameter(7, rowReferral("ReferralDurationMonths"))
            cmdRecordInsert.SetParameter(8, rowReferral("ReferralOrderNo"))
            cmdRecordInsert.SetParameter(9, rowReferral("ReferralATAPSNo"))
            cmdRecordInsert.SetParameterGuid(10, rowReferral("ClientGUID"))
            cmdRecordInsert.SetParameter(11, rowReferral("InsuranceTypeID"))
            cmdRecordInsert.SetParameterGuid(12, rowReferral("ReferrerGUID"))
            cmdRecordInsert.SetParameterGuid(13, rowReferral("ReferralReasonGUID"))
            cmdRecordInsert.ExecuteStmt()
            ' A duplicate key becomes ReferralDuplicateKeyException. A foreign key error goes to
            ' CheckIntegrityErrorsReferral, which always throws, so reaching the event below means
            ' the row was written.
            If cmdRecordInsert.DupKey Then
                Throw New ReferralDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
            ElseIf cmdRecordInsert.ForeignKeyError Then
                CheckIntegrityErrorsReferral()
            End If
            ' ReferralUpdated is raised after the statement but before Update commits, so a
            ' handler sees a row that can still be rolled back if a later row fails.
            OnReferralUpdated(New ReferralEventArgs(rowReferral, StatementType.Insert))

            EndLevelReferral()
        End Sub

        ''' <summary>
        ''' Same order of checks and events as InsertReferral. Here the key parameter is last, index
        ''' 13, to match its place in the WHERE clause, and no duplicate-key check follows the
        ''' statement.
        ''' </summary>
        Private Sub UpdateReferral()
            CheckOptimisticConcurrencyReferral()
            CheckExtendedTableReferral()
            AfterConfirmReferral()
            Dim cmdRecordUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [Referral] SET [IsCurrentReferral]=@IsCurrentReferral, [ReferralDurationNoOfVisits]=@ReferralDurationNoOfVisits, [EAPReferralQtyUsed]=@EAPReferralQtyUsed, [EAPReferralNumber]=@EAPReferralNumber, [ReferralDetails]=@ReferralDetails, [ReferralDate]=@ReferralDate, [ReferralDurationMonths]=@ReferralDurationMonths, [ReferralOrderNo]=@ReferralOrderNo, [ReferralATAPSNo]=@ReferralATAPSNo, [ClientGUID]=@ClientGUID, [InsuranceTypeID]=@InsuranceTypeID, [ReferrerGUID]=@ReferrerGUID, [ReferralReasonGUID]=@ReferralReasonGUID  WHERE [ReferralGUID] = @ReferralGUID", False)
            If cmdRecordUpdate.IDbCommand.Parameters.Count = 0 Then
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsCurrentReferral", DbType.Boolean))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDurationNoOfVisits", DbType.Int32))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EAPReferralQtyUsed", DbType.Int32))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EAPReferralNumber", DbType.AnsiString, 50))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDetails", DbType.AnsiString))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDate", DbType.Date))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralDurationMonths", DbType.Int32))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralOrderNo", DbType.AnsiString, 50))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralATAPSNo", DbType.AnsiString, 50))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.Guid))
                cmdRecordUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
            End If
            cmdRecordUpdate.ErrorMask = cmdRecordUpdate.ErrorMask Or CType(2, ErrorMask)
            cmdRecordUpdate.SetParameter(0, rowReferral("IsCurrentReferral"))
            cmdRecordUpdate.SetParameter(1, rowReferral("ReferralDurationNoOfVisits"))
            cmdRecordUpdate.SetParameter(2, rowReferral("EAPReferralQtyUsed"))
            cmdRecordUpdate.SetParameter(3, rowReferral("EAPReferralNumber"))
            cmdRecordUpdate.SetParameter(4, rowReferral("ReferralDetails"))
            cmdRecordUpdate.SetParameterDateObject(5, rowReferral("ReferralDate"))
            cmdRecordUpdate.SetParameter(6, rowReferral("ReferralDurationMonths"))
            cmdRecordUpdate.SetParameter(7, rowReferral("ReferralOrderNo"))
            cmdRecordUpdate.SetParameter(8, rowReferral("ReferralATAPSNo"))
            cmdRecordUpdate.SetParameterGuid(9, rowReferral("ClientGUID"))
            cmdRecordUpdate.SetParameter(10, rowReferral("InsuranceTypeID"))
            cmdRecordUpdate.SetParameterGuid(11, rowReferral("ReferrerGUID"))
            cmdRecordUpdate.SetParameterGuid(12, rowReferral("ReferralReasonGUID"))
            cmdRecordUpdate.SetParameterGuid(13, rowReferral("ReferralGUID"))
            cmdRecordUpdate.ExecuteStmt()
            ' A changed ClientGUID, ReferrerGUID, ReferralReasonGUID or InsuranceTypeID that
            ' points at no parent ends here with the matching foreign-key exception.
            If cmdRecordUpdate.ForeignKeyError Then
                CheckIntegrityErrorsReferral()
            End If
            OnReferralUpdated(New ReferralEventArgs(rowReferral, StatementType.Update))

            EndLevelReferral()
        End Sub

        ''' <summary>
        ''' Gx_mode is set to Delete explicitly so the concurrency check runs and ReferralUpdating
        ''' reports Delete. No empty-key check is made and the statement's foreign-key result is not
        ''' examined.
        ''' </summary>
        Private Sub [Delete]()
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyReferral()
            OnDeleteControlsReferral()
            AfterConfirmReferral()
            Dim cmdRecordDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Referral]  WHERE [ReferralGUID] = @ReferralGUID", False)
            If cmdRecordDelete.IDbCommand.Parameters.Count = 0 Then
                cmdRecordDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
            End If
            cmdRecordDelete.ErrorMask = cmdRecordDelete.ErrorMask Or CType(2, ErrorMask)
            cmdRecordDelete.SetParameterGuid(0, rowReferral("ReferralGUID"))
            cmdRecordDelete.ExecuteStmt()
            ' Raised after the DELETE has run, with the row holding the values it had before
            ' deletion.
            OnReferralUpdated(New ReferralEventArgs(rowReferral, StatementType.Delete))

            ' Deletes the working row, which after ReadRowReferral is the clone rather than the
            ' row in the caller's table; the caller's row leaves its table when Update calls
            ' AcceptChanges.
            rowReferral.Delete()
            sMode60 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelReferral()
            Gx_mode = sMode60
        End Sub

        ''' <summary>
        ''' Recomputes the derived quantity on the row being deleted before ReferralUpdating is
        ''' raised for it.
        ''' </summary>
        Private Sub OnDeleteControlsReferral()
            If (Not rowReferral.IsReferralDurationNoOfVisitsNull AndAlso Not rowReferral.IsEAPReferralQtyUsedNull) Then
                rowReferral.EAPReferralQtyRemaining = rowReferral.ReferralDurationNoOfVisits - rowReferral.EAPReferralQtyUsed
            End If

        End Sub

        ''' <summary>
        ''' Resets the modification counter at the end of each row's insert, update or delete.
        ''' </summary>
        Private Sub EndLevelReferral()
            IsModified = 0

        End Sub


        ''' <summary>
        ''' Builds one of three queries. With maxRows below 0 every match is read; with startRow 0 a
        ''' TOP maxRows query is used; otherwise ROW_NUMBER picks rows startRow+1 to
        ''' startRow+maxRows. Only the numbers are concatenated into the SQL; the key goes in as a
        ''' parameter.
        ''' </summary>
        Private Sub ScanByReferralGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferralGUID] = @ReferralGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' The TOP query sorts by ReferralGUID like the ROW_NUMBER form, so the first
                    ' page and later pages come from the same order.
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString60 & "  FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID]"
                Else
                    ' Example: startRow 30 and maxRows 15 give BETWEEN 31 AND 45. A negative
                    ' startRow with maxRows 0 or more shifts the window: -5 and 10 give BETWEEN -4
                    ' AND 5, which yields the first five rows.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString60 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferralGUID] ) AS DK_PAGENUM  " & " FROM [Referral] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString60 & " FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID] "
            End If
            cmReferralSelect8 = connDefault.GetCommand(scmdbuf, False)
            If cmReferralSelect8.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
            End If
            cmReferralSelect8.SetParameterGuid(0, rowReferral("ReferralGUID"))
            ReferralSelect8 = cmReferralSelect8.FetchData()
            ' RcdFound60 is reset so that ScanLoadReferral alone decides whether the first record
            ' exists.
            RcdFound60 = 0
            ScanLoadReferral()
            LoadDataReferral(maxRows)
        End Sub

        ''' <summary>
        ''' Same three query forms as ScanByReferralGUID, filtered on ReferralReasonGUID and reading
        ''' the key from rowReferral("ReferralReasonGUID").
        ''' </summary>
        Private Sub ScanByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferralReasonGUID] = @ReferralReasonGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString60 & "  FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString60 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferralGUID] ) AS DK_PAGENUM  " & " FROM [Referral] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString60 & " FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID] "
            End If
            cmReferralSelect8 = connDefault.GetCommand(scmdbuf, False)
            If cmReferralSelect8.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.Guid))
            End If
            cmReferralSelect8.SetParameterGuid(0, rowReferral("ReferralReasonGUID"))
            ReferralSelect8 = cmReferralSelect8.FetchData()
            RcdFound60 = 0
            ScanLoadReferral()
            LoadDataReferral(maxRows)
        End Sub

        ''' <summary>
        ''' Same query forms filtered on ReferrerGUID; NULL referrers never satisfy the equality.
        ''' </summary>
        Private Sub ScanByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferrerGUID] = @ReferrerGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString60 & "  FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString60 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferralGUID] ) AS DK_PAGENUM  " & " FROM [Referral] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString60 & " FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID] "
            End If
            cmReferralSelect8 = connDefault.GetCommand(scmdbuf, False)
            If cmReferralSelect8.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
            End If
            cmReferralSelect8.SetParameterGuid(0, rowReferral("ReferrerGUID"))
            ReferralSelect8 = cmReferralSelect8.FetchData()
            RcdFound60 = 0
            ScanLoadReferral()
            LoadDataReferral(maxRows)
        End Sub

        ''' <summary>
        ''' Same query forms filtered on ClientGUID, with the key taken from
        ''' rowReferral("ClientGUID").
        ''' </summary>
        Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString60 & "  FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString60 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferralGUID] ) AS DK_PAGENUM  " & " FROM [Referral] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString60 & " FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID] "
            End If
            cmReferralSelect8 = connDefault.GetCommand(scmdbuf, False)
            If cmReferralSelect8.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmReferralSelect8.SetParameterGuid(0, rowReferral("ClientGUID"))
            ReferralSelect8 = cmReferralSelect8.FetchData()
            RcdFound60 = 0
            ScanLoadReferral()
            LoadDataReferral(maxRows)
        End Sub

        ''' <summary>
        ''' Same query forms with an Int32 parameter for InsuranceTypeID and SetParameter in place
        ''' of SetParameterGuid.
        ''' </summary>
        Private Sub ScanByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[InsuranceTypeID] = @InsuranceTypeID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString60 & "  FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString60 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferralGUID] ) AS DK_PAGENUM  " & " FROM [Referral] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString60 & " FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID] "
            End If
            cmReferralSelect8 = connDefault.GetCommand(scmdbuf, False)
            If cmReferralSelect8.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
            End If
            cmReferralSelect8.SetParameter(0, rowReferral("InsuranceTypeID"))
            ReferralSelect8 = cmReferralSelect8.FetchData()
            RcdFound60 = 0
            ScanLoadReferral()
            LoadDataReferral(maxRows)
        End Sub

        ''' <summary>
        ''' Unfiltered scan: m_WhereString is empty so the shared query templates drop their filter,
        ''' and no parameter is attached.
        ''' </summary>
        Private Sub ScanStartReferral(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString60 & "  FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString60 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ReferralGUID] ) AS DK_PAGENUM  " & " FROM [Referral] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString60 & " FROM [Referral] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ReferralGUID] "
            End If
            cmReferralSelect8 = connDefault.GetCommand(scmdbuf, False)
            ReferralSelect8 = cmReferralSelect8.FetchData()
            RcdFound60 = 0
            ScanLoadReferral()
            LoadDataReferral(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the shared reader and stores whether a record exists in HasMoreRows, which
        ''' ScanLoadReferral tests next.
        ''' </summary>
        Private Sub ScanNextReferral()
            cmReferralSelect8.HasMoreRows = ReferralSelect8.Read()
            RcdFound60 = 0
            ScanLoadReferral()
        End Sub

        ''' <summary>
        ''' Copies ordinals 0 to 13 of the shared reader into rowReferral in the order of
        ''' m_SelectString60 and sets RcdFound60 to 1; when the reader has no current record, the
        ''' row and RcdFound60 are left as they were.
        ''' </summary>
        Private Sub ScanLoadReferral()
            Gx_mode = StatementType.Select
            If cmReferralSelect8.HasMoreRows Then
                RcdFound60 = 1
                rowReferral("ReferralGUID") = CType(dsDefault.Db.GetGuidNE(ReferralSelect8, 0), Object)
                rowReferral("IsCurrentReferral") = CType(dsDefault.Db.GetBoolean(ReferralSelect8, 1), Object)
                rowReferral("ReferralDurationNoOfVisits") = CType(dsDefault.Db.GetInt32(ReferralSelect8, 2), Object)
                rowReferral("EAPReferralQtyUsed") = CType(dsDefault.Db.GetInt32(ReferralSelect8, 3), Object)
                rowReferral("EAPReferralNumber") = CType(dsDefault.Db.GetString(ReferralSelect8, 4), Object)
                rowReferral("ReferralDetails") = CType(dsDefault.Db.GetString(ReferralSelect8, 5), Object)
                rowReferral("ReferralDate") = CType(dsDefault.Db.GetDateTime(ReferralSelect8, 6), Object)
                rowReferral("ReferralDurationMonths") = CType(dsDefault.Db.GetInt32(ReferralSelect8, 7), Object)
                rowReferral("ReferralOrderNo") = CType(dsDefault.Db.GetString(ReferralSelect8, 8), Object)
                rowReferral("ReferralATAPSNo") = CType(dsDefault.Db.GetString(ReferralSelect8, 9), Object)
                rowReferral("ClientGUID") = CType(dsDefault.Db.GetGuidNE(ReferralSelect8, 10), Object)
                rowReferral("InsuranceTypeID") = CType(dsDefault.Db.GetInt32(ReferralSelect8, 11), Object)
                rowReferral("ReferrerGUID") = CType(dsDefault.Db.GetGuidNE(ReferralSelect8, 12), Object)
                rowReferral("ReferralReasonGUID") = CType(dsDefault.Db.GetGuidNE(ReferralSelect8, 13), Object)
            End If
        End Sub

        ''' <summary>
        ''' Closes the shared scan reader; LoadDataReferral calls it on every path after the loop.
        ''' </summary>
        Private Sub ScanEndReferral()
            ReferralSelect8.Close()
        End Sub

        ''' <summary>
        ''' Raises ReferralUpdating with the current mode before the SQL statement; an exception
        ''' from a handler goes through Update's Catch and rolls the transaction back.
        ''' </summary>
        Private Sub AfterConfirmReferral()
            OnReferralUpdating(New ReferralEventArgs(rowReferral, Gx_mode))
        End Sub

        ''' <summary>
        ''' New rows are detached until AddRowReferral puts them in the table.
        ''' </summary>
        Private Sub CreateNewRowReferral()
            rowReferral = ReferralSet.Referral.NewReferralRow
        End Sub

        ''' <summary>
        ''' BeginLoadData suspends notifications, index maintenance and constraint checks while rows
        ''' stream in; EndLoadData turns them back on and checks constraints. EnforceConstraints is
        ''' saved first and restored afterwards.
        ''' </summary>
        Private Sub LoadChildReferral(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowReferral()
            Dim enfConst As Boolean = ReferralSet.EnforceConstraints
            ReferralSet.Referral.BeginLoadData()
            ScanStartReferral(startRow, maxRows)
            ReferralSet.Referral.EndLoadData()
            ReferralSet.EnforceConstraints = enfConst
        End Sub

        ''' <summary>
        ''' Adds rows until the reader ends or countPage reaches maxRows. With maxRows -1 the count
        ''' never matches, so a reader of 3 rows adds 3 rows; after the last ScanNextReferral
        ''' RcdFound60 is 0, and the check below sets it back to 1 because countPage is 3.
        ''' </summary>
        Private Sub LoadDataReferral(ByVal maxRows As Integer)
            Dim countPage As Integer = 0
            If RcdFound60 <> 0 Then
                ' The Scan method has already loaded the first record into rowReferral; this reads
                ' the same reader position again, writing the same values.
                ScanLoadReferral()
                While (RcdFound60 <> 0) AndAlso (countPage <> maxRows)
                    countPage = countPage + 1
                    LoadRowReferral()
                    ' A fresh detached row is made for the next record after each add, so the row
                    ' just added is not overwritten by the next read.
                    CreateNewRowReferral()
                    ScanNextReferral()
                End While
            End If
            ' Restores the found flag that the final ScanNextReferral cleared, so
            ' FillByReferralGUID can tell a loaded row from an empty result.
            If countPage > 0 Then
                RcdFound60 = 1
            End If
            ScanEndReferral()
            ' Points rowReferral at the last row of the table, which may be a row that was already
            ' there before this fill.
            If ReferralSet.Referral.Count > 0 Then
                rowReferral = ReferralSet.Referral(ReferralSet.Referral.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Unlike LoadChildReferral it does not create a new row: the caller has already put the
        ''' search key into rowReferral, and the scan reads it from there.
        ''' </summary>
        Private Sub LoadByReferralGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enfConst As Boolean = ReferralSet.EnforceConstraints
            ReferralSet.Referral.BeginLoadData()
            ScanByReferralGUID(startRow, maxRows)
            ReferralSet.Referral.EndLoadData()
            ReferralSet.EnforceConstraints = enfConst
            If ReferralSet.Referral.Count > 0 Then
                rowReferral = ReferralSet.Referral(ReferralSet.Referral.Count - 1)
            End If
        End Sub

        Private Sub LoadByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enfConst As Boolean = ReferralSet.EnforceConstraints
            ReferralSet.Referral.BeginLoadData()
            ScanByInsuranceTypeID(startRow, maxRows)
            ReferralSet.Referral.EndLoadData()
            ReferralSet.EnforceConstraints = enfConst
            If ReferralSet.Referral.Count > 0 Then
                rowReferral = ReferralSet.Referral(ReferralSet.Referral.Count - 1)
            End If
        End Sub

        Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enfConst As Boolean = ReferralSet.EnforceConstraints
            ReferralSet.Referral.BeginLoadData()
            ScanByClientGUID(startRow, maxRows)
            ReferralSet.Referral.EndLoadData()
            ReferralSet.EnforceConstraints = enfConst
            If ReferralSet.Referral.Count > 0 Then
                rowReferral = ReferralSet.Referral(ReferralSet.Referral.Count - 1)
            End If
        End Sub

        Private Sub LoadByReferrerGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enfConst As Boolean = ReferralSet.EnforceConstraints
            ReferralSet.Referral.BeginLoadData()
            ScanByReferrerGUID(startRow, maxRows)
            ReferralSet.Referral.EndLoadData()
            ReferralSet.EnforceConstraints = enfConst
            If ReferralSet.Referral.Count > 0 Then
                rowReferral = ReferralSet.Referral(ReferralSet.Referral.Count - 1)
            End If
        End Sub

        Private Sub LoadByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enfConst As Boolean = ReferralSet.EnforceConstraints
            ReferralSet.Referral.BeginLoadData()
            ScanByReferralReasonGUID(startRow, maxRows)
            ReferralSet.Referral.EndLoadData()
            ReferralSet.EnforceConstraints = enfConst
            If ReferralSet.Referral.Count > 0 Then
                rowReferral = ReferralSet.Referral(ReferralSet.Referral.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' The added row is in the Added state until the fill method calls AcceptChanges.
        ''' </summary>
        Private Sub AddRowReferral()
            ReferralSet.Referral.AddReferralRow(rowReferral)
        End Sub

        ''' <summary>
        ''' Handlers receive the adapter as sender and the row with its statement type.
        ''' </summary>
        Public Delegate Sub ReferralUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralEventArgs)

        ''' <summary>
        ''' Raised after each INSERT, UPDATE or DELETE, inside the still-open transaction.
        ''' </summary>
        Public Event ReferralUpdated As ReferralUpdateEventHandler
        Private Sub OnReferralUpdated(ByVal e As ReferralEventArgs)
            ' ReferralUpdatedEvent is the hidden field Visual Basic generates for the event; it is
            ' Nothing when no handler is attached.
            If Not (ReferralUpdatedEvent) Is Nothing Then
                RaiseEvent ReferralUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each statement, once the row has passed its checks; throwing here stops
        ''' Update.
        ''' </summary>
        Public Event ReferralUpdating As ReferralUpdateEventHandler
        Private Sub OnReferralUpdating(ByVal e As ReferralEventArgs)
            If Not (ReferralUpdatingEvent) Is Nothing Then
                RaiseEvent ReferralUpdating(Me, e)
            End If
        End Sub


#End Region

#Region "Cleanup"

        ''' <summary>
        ''' Disposes the DataStore built by InitializeMembers; connDefault keeps its reference but
        ''' is not used again until the next call replaces it.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub
#End Region

#Region "Initialization"

        ''' <summary>
        ''' Resets every per-call field so nothing from an earlier call, such as RcdFound60 or the
        ''' captured originals, leaks into the next.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table display names for exception messages come from the "Tables" resources of this
            ' assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound60 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' Each original starts as a fresh Object, which Equals no stored value;
            ' ReadRowReferral replaces them before any comparison is made.
            Me.m__IsCurrentReferralOriginal = New System.Object
            Me.m__ReferralDurationNoOfVisitsOriginal = New System.Object
            Me.m__EAPReferralQtyUsedOriginal = New System.Object
            Me.m__EAPReferralNumberOriginal = New System.Object
            Me.m__ReferralDetailsOriginal = New System.Object
            Me.m__ReferralDateOriginal = New System.Object
            Me.m__ReferralDurationMonthsOriginal = New System.Object
            Me.m__ReferralOrderNoOriginal = New System.Object
            Me.m__ReferralATAPSNoOriginal = New System.Object
            Me.m__ClientGUIDOriginal = New System.Object
            Me.m__InsuranceTypeIDOriginal = New System.Object
            Me.m__ReferrerGUIDOriginal = New System.Object
            Me.m__ReferralReasonGUIDOriginal = New System.Object
            _Condition = False
            IsModified = 0
            m_WhereString = ""
            ' Picks up a transaction stored in the thread's named data slot only when none was set
            ' through the Transaction property.
            If Me.Transaction Is Nothing Then
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Built anew by every InitializeMembers and disposed by Cleanup.
        ''' </summary>
        Private dsDefault As DataStore

        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Found flag: 1 after a record was read, 0 otherwise. FillByReferralGUID reads it after
        ''' Cleanup to decide its result.
        ''' </summary>
        Private RcdFound60 As Int16
        ''' <summary>
        ''' Connection for the current call, taken from dsDefault with daCurrentTransaction.
        ''' </summary>
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command and reader pairs 1 to 5 serve the record counts; pair 8 is shared by every Scan
        ''' method and the paging loop.
        ''' </summary>
        Private cmReferralSelect1 As ReadWriteCommand
        Private ReferralSelect1 As System.Data.IDataReader
        Private cmReferralSelect2 As ReadWriteCommand
        Private ReferralSelect2 As System.Data.IDataReader
        Private cmReferralSelect3 As ReadWriteCommand
        Private ReferralSelect3 As System.Data.IDataReader
        Private cmReferralSelect4 As ReadWriteCommand
        Private ReferralSelect4 As System.Data.IDataReader
        Private cmReferralSelect5 As ReadWriteCommand
        Private ReferralSelect5 As System.Data.IDataReader
        Private cmReferralSelect8 As ReadWriteCommand
        Private ReferralSelect8 As System.Data.IDataReader
#End Region

#Region "Main Code"
        ''' <summary>
        ''' Current statement mode, read by the concurrency check and passed to ReferralUpdating.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
        ''' <summary>
        ''' Holds Gx_mode while a helper temporarily switches it.
        ''' </summary>
        Private sMode60 As System.Data.StatementType
        ''' <summary>
        ''' SQL text assembled by the Scan methods before GetCommand.
        ''' </summary>
        Private scmdbuf As String
        Private recordCount As Integer
        ''' <summary>
        ''' True while the current Update row is a deletion; picks Delete over UpdateReferral.
        ''' </summary>
        Private _Gxremove As Boolean
        ''' <summary>
        ''' Filter clause placed into the Scan queries; empty for the unfiltered scan.
        ''' </summary>
        Private m_WhereString As String
        ''' <summary>
        ''' Carries the result of one concurrency test into the next so the later tests
        ''' short-circuit.
        ''' </summary>
        Private _Condition As Boolean
        Private IsModified As Int16
        ''' <summary>
        ''' Original column values captured by ReadRowReferral; compared with the locked database
        ''' row before update or delete.
        ''' </summary>
        Private m__IsCurrentReferralOriginal As System.Object
        Private m__ReferralDurationNoOfVisitsOriginal As System.Object
        Private m__EAPReferralQtyUsedOriginal As System.Object
        Private m__EAPReferralNumberOriginal As System.Object
        Private m__ReferralDetailsOriginal As System.Object
        Private m__ReferralDateOriginal As System.Object
        Private m__ReferralDurationMonthsOriginal As System.Object
        Private m__ReferralOrderNoOriginal As System.Object
        Private m__ReferralATAPSNoOriginal As System.Object
        Private m__ClientGUIDOriginal As System.Object
        Private m__InsuranceTypeIDOriginal As System.Object
        Private m__ReferrerGUIDOriginal As System.Object
        Private m__ReferralReasonGUIDOriginal As System.Object
#End Region

#Region "Nested Classes"

        ''' <summary>
        ''' Passed to ReferralUpdating and ReferralUpdated with the working row and the statement
        ''' type.
        ''' </summary>
        Public Class ReferralEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As ReferralDataSet.ReferralRow

            Public Sub New(ByVal row As ReferralDataSet.ReferralRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Settable, but the adapter does not read Row back after raising an event, so
            ''' assigning a new row in a handler does not change what is written.
            ''' </summary>
            Public Property Row() As ReferralDataSet.ReferralRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ReferralDataSet.ReferralRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

#Region "DataNotFound exception"
        ''' <summary>
        ''' Thrown by Fill when no referral has the requested ReferralGUID.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralNotFoundException
            Inherits DataNotFoundException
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
            ''' The serialization constructor lets this exception be rebuilt after crossing a
            ''' serialization boundary, as the Serializable attribute expects.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
#End Region

#Region "ForeignKeyNotFound exceptions"
        ''' <summary>
        ''' Thrown when an insert or update names a ClientGUID with no Client row.
        ''' </summary>
        <Serializable()> _
        Public Class ClientForeignKeyNotFoundException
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
        ''' Thrown when a non-empty ReferrerGUID has no Referrers row.
        ''' </summary>
        <Serializable()> _
        Public Class ReferrersForeignKeyNotFoundException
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
        ''' Thrown when a non-empty ReferralReasonGUID has no ReferralReason row.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralReasonForeignKeyNotFoundException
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
        ''' Thrown when a non-zero InsuranceTypeID has no InsuranceType row.
        ''' </summary>
        <Serializable()> _
        Public Class InsuranceTypeForeignKeyNotFoundException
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
        ''' Raised by CheckIntegrityErrorsReferral when the statement reported a foreign key error
        ''' but every parent it checks exists.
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
#End Region

#Region "DataLocked and DataChanged exceptions"
        ''' <summary>
        ''' Thrown when the row cannot be locked for update or delete.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralDataLockedException
            Inherits DataLockedException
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
        ''' Thrown when the row has been deleted or any column differs from the values captured when
        ''' it was read.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralDataChangedException
            Inherits DataChangedException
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

#Region "Duplicate key exception"
        ''' <summary>
        ''' Thrown when an INSERT reports a duplicate key.
        ''' </summary>
        <Serializable()> _
        Public Class ReferralDuplicateKeyException
            Inherits DuplicateKeyException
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
#End Region

    End Class

End Namespace
