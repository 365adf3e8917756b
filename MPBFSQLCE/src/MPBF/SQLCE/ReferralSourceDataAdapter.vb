' Loads and saves rows of the ReferralSource table, a GUID key and a text name, between a SQL
' Server Compact database and a typed ReferralSourceDataSet through the IDataAdapter interface.
' Each public operation builds a new DataStore in InitializeMembers, takes a connection bound to
' the current transaction, and disposes the store in Cleanup. Reads open one shared cursor;
' LoadDataReferralsource skips and pages records, copying each into the row held in
' rowReferralSource before adding it to the table. Update walks changed rows inside one
' transaction, picking insert, update or delete from each row's state and raising
' ReferralSourceUpdating before and ReferralSourceUpdated after each write. The cursor row, found
' flag and commands are fields, so calls on one instance must not overlap.
Imports System.Collections.Generic
Imports System
Imports System.Resources
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports System.Threading
Imports System.Reflection
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data

Namespace MPBF.SQLCE

        Public Class ReferralSourceDataAdapter
    	Implements IDataAdapter, IReferralSourceDataAdapter
        ''' <summary>
        ''' The typed set being filled or saved; each public method replaces it with the caller's
        ''' set for the length of that call.
        ''' </summary>
        Private ReferralSourceSet As ReferralSourceDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection; if still Nothing when Initialize runs, it is taken
        ''' from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Cursor row shared by the load and save steps: scans copy column values into it before it
        ''' is added, and Update points it at the row being saved.
        ''' </summary>
        private rowReferralSource As ReferralSourceDataSet.ReferralSourceRow
        ''' <summary>
        ''' Stays Nothing until GetFillParameters creates it; Fill(ReferralSourceDataSet) reads the
        ''' first parameter's Value.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter

        ''' <summary>
        ''' ScanLoadReferralsource reads ordinal 0 as the GUID and ordinal 1 as the text, so this
        ''' column order must stay in step with it.
        ''' </summary>
        Private ReadOnly m_SelectString126 As String = "TM1.[ReferralSourceGUID], TM1.[ReferralSource]"

        Public Delegate Sub ReferralSourceUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralSourceEventArgs)

        ''' <summary>
        ''' Raised after each insert, update or delete succeeds inside Update, before the
        ''' transaction commits.
        ''' </summary>
        Public Event ReferralSourceUpdated As ReferralSourceUpdateEventHandler
        ''' <summary>
        ''' Raised before each write; an exception thrown by a handler reaches the Catch in Update
        ''' and rolls back the whole call.
        ''' </summary>
        Public Event ReferralSourceUpdating As ReferralSourceUpdateEventHandler
        ''' <summary>
        ''' RcdFound126 is 1 while the cursor holds a row and 0 when it does not;
        ''' FillByReferralSourceGUID turns it into its result.
        ''' </summary>
        Private RcdFound126 As Short, IsModified As Short
        Private recordCount As Integer
        Private scmdbuf As String, m_WhereString As String
        Private _Gxremove As Boolean

        ''' <summary>
        ''' Captured by ReadRowReferralsource from the Original version for existing rows and from
        ''' the current value for added rows.
        ''' </summary>
        Private _ReferralSourceOriginal As Object
        ''' <summary>
        ''' Created anew by InitializeMembers for each public call and disposed by Cleanup.
        ''' </summary>
        Private dsDefault As DataStore
        Private resManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

        Private connDefault As ReadWriteConnection

            ''' <summary>
            ''' Command and reader for the COUNT query in GetInternalRecordCount.
            ''' </summary>
            Private cmReferralSourceSelect1 As ReadWriteCommand
            Private ReferralSourceSelect1 As IDataReader

            ''' <summary>
            ''' Command and reader of the open scan, shared by the scan, skip and load steps;
            ''' ScanEndReferralsource closes the reader.
            ''' </summary>
            Private cmReferralSourceSelect3 As ReadWriteCommand
            Private ReferralSourceSelect3 As IDataReader

        ''' <summary>
        ''' Statement kind of the row being worked on; passed to ReferralSourceUpdating listeners.
        ''' </summary>
        Private Gx_mode As StatementType
        Private sMode126 As StatementType
        ''' <summary>
        ''' Nothing is set up here; the working state is built per call by InitializeMembers.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Runs at the start of each public operation: a placeholder set, reset fields, then a
        ''' DataStore over the configured connection string using the same thread slot name as the
        ''' ambient transaction.
        ''' </summary>
        Private Sub InitializeMembers()

            ReferralSourceSet = New ReferralSourceDataSet()

            Initialize()

            dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Setting this before a call passes the transaction to GetReadWriteConnection; leaving it
        ''' Nothing lets Initialize pick one up from the thread slot.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter always reports Passthrough and the setter discards its value.
        ''' </summary>
        Public Property MissingMappingAction As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get
            Set(Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Always reports Ignore; assigned values are dropped.
        ''' </summary>
        Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get
            Set(Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read returns a new empty collection, so mappings added through it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim Value As New System.Data.Common.DataTableMappingCollection()
                TableMappings = Value
            End Get
        End Property

        ''' <summary>
        ''' Returns the set's existing tables as they are; nothing is read from the database and
        ''' schemaType is not consulted.
        ''' </summary>
        Public Overridable Function FillSchema(dataSet As System.Data.DataSet, schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            ' VB array bounds are upper indexes, so Count - 1 gives exactly Count slots; an empty
            ' set gives a zero-length array.
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)

            FillSchema = tables
        End Function

        ''' <summary>
        ''' The record's ReferralSourceGUID value must already be a Guid or the cast throws.
        ''' </summary>
        Public Overridable Overloads Function Fill(dataSet As ReferralSourceDataSet, dataRecord As IDataRecord) As Integer
            Fill = Fill(dataSet, CType(dataRecord("ReferralSourceGUID"), Guid))
        End Function

        Public Overridable Overloads Function Fill(dataSet As ReferralSourceDataSet, dataRecord As DataRow) As Integer
            Fill = Fill(dataSet, CType(dataRecord("ReferralSourceGUID"), Guid))
        End Function

        ''' <summary>
        ''' Loads the single row with this key, throwing ReferralSourceNotFoundException when none
        ''' matches; the result is always 0.
        ''' </summary>
        Public Overridable Overloads Function Fill(dataSet As ReferralSourceDataSet, referralSourceGUID As Guid) As Integer Implements IReferralSourceDataAdapter.Fill
            If Not FillByReferralSourceGUID(dataSet, referralSourceGUID) Then
                ' The "inex" resource text is formatted with the localized table name from the
                ' "Tables" resources.
                Throw New ReferralSourceDataAdapter.ReferralSourceNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resManager.GetString("inex"), resourceManagerTables.GetString("ReferralSource")))
            End If
            Return 0
        End Function

        Public Overridable Overloads Function Fill(dataSet As ReferralSourceDataSet) As Integer Implements IReferralSourceDataAdapter.Fill

            ' When GetFillParameters has been called, Fill loads only the row whose key is in the
            ' first parameter's Value. A Value of Nothing loads all rows, and text that is not
            ' a GUID makes the Guid constructor throw FormatException.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Going through the keyed overload means a key with no stored row throws
                ' ReferralSourceNotFoundException.
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ReferralSourceSet = dataSet
                    ' Start 0 with maxRows -1 loads every row: the counter in
                    ' LoadDataReferralsource starts at 0 and only grows, so it never equals -1.
                    LoadChildReferralsource(0, -1)
                    ' Marks loaded rows Unchanged so a later Update on this set writes nothing for
                    ' them.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Returns True when a row with the key was found and added, False otherwise; the flag is
        ''' read after Cleanup, which does not touch it.
        ''' </summary>
        Public Overridable Function FillByReferralSourceGUID(dataSet As ReferralSourceDataSet, referralSourceGUID As Guid) As Boolean Implements IReferralSourceDataAdapter.FillByReferralSourceGUID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ReferralSourceSet = dataSet
                ' A detached row carrying only the key; ScanByReferralSourceGUID reads the key
                ' from it for the query, and the scan then overwrites it with stored values before
                ' adding it.
                rowReferralSource = ReferralSourceSet.ReferralSource.NewReferralSourceRow()
                rowReferralSource.ReferralSourceGUID = referralSourceGUID
                LoadByReferralSourceGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' LoadDataReferralsource leaves RcdFound126 at 1 whenever at least one row was added.
            If RcdFound126 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' For a set that is not a ReferralSourceDataSet, rows go into a new typed set that is then
        ''' merged in, so the caller's set gains the ReferralSource table.
        ''' </summary>
        Public Overridable Overloads Function Fill(dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IReferralSourceDataAdapter.Fill
            ReferralSourceSet = TryCast(dataSet, ReferralSourceDataSet)
            If Not ReferralSourceSet Is Nothing Then
                Return Fill(ReferralSourceSet)
            Else
                ReferralSourceSet = New ReferralSourceDataSet()
                Fill(ReferralSourceSet)
                dataSet.Merge(ReferralSourceSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Skips startRow rows, then adds at most maxRows; for example startRow 2, maxRows 3 over
        ''' 10 stored rows adds the 3rd, 4th and 5th in GUID order. A negative maxRows loads
        ''' everything after the skipped rows; the result is 0, not a count.
        ''' </summary>
        Public Overridable Function FillPage(dataSet As ReferralSourceDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IReferralSourceDataAdapter.FillPage

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ReferralSourceSet = dataSet
                LoadChildReferralsource(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Opens a store only for the count and disposes it in Finally.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IReferralSourceDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                GetRecordCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                cmReferralSourceSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ReferralSource] ", False)
                ReferralSourceSelect1 = cmReferralSourceSelect1.FetchData()
                ' A null first column yields 0 instead of a cast error.
                If ReferralSourceSelect1.IsDBNull(0) Then
                    recordCount = 0
                Else
                    recordCount = ReferralSourceSelect1.GetInt32(0)
                End If
                ReferralSourceSelect1.Close()
            Return recordCount
        End Function

        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' Built once and reused, so a caller can set Value on the returned parameter and have
            ' the next Fill(ReferralSourceDataSet) load only that key.
            If fillDataParameters Is Nothing Then
                Dim paramReferralSourceGUID As New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier)
                fillDataParameters = New SqlCeParameter() {paramReferralSourceGUID}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Saves every changed row in one transaction and returns 0; rows that are Unchanged are
        ''' skipped.
        ''' </summary>
        Public Overridable Overloads Function Update(dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IReferralSourceDataAdapter.Update
            InitializeMembers()

            ' TryCast gives Nothing for a DataSet that is not a ReferralSourceDataSet, so the Nothing
            ' check below catches it as well as a Nothing argument.
            ReferralSourceSet = TryCast(dataSet, ReferralSourceDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not ReferralSourceSet Is Nothing Then
                Try
                    ' All writes of this call share this transaction, so a failure in one row also
                    ' undoes the rows already written.
                    connDefault.BeginTransaction()
                    ' The loop assigns the field itself, so each helper below works on the current
                    ' row through rowReferralSource.
                    For Each rowReferralSource In ReferralSourceSet.ReferralSource
                        If Deklarit.Data.Helpers.IsRowChanged(rowReferralSource) Then
                            ReadRowReferralsource()
                            ' Rows that are neither Added nor Deleted, that is Modified, fall
                            ' through to UpdateReferralsource.
                            If rowReferralSource.RowState = DataRowState.Added Then
                                InsertReferralsource()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateReferralsource()
                                End If
                            End If
                        End If
                    Next
                    connDefault.Commit()
                    ' Runs only after a successful commit; on failure row states stay as they
                    ' were, so the same set can be saved again.
                    dataSet.AcceptChanges()
                Catch ex As System.Exception
                    ' The original exception is rethrown after Finally has disposed the store.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' The store is disposed before the error is thrown; "nulldset" names the message
                ' resource.
                Cleanup()
                Throw New ArgumentException(resManager.GetString("nulldset"))
            End If

            Return 0
        End Function

        Private Sub LoadRowReferralsource()

            AddRowReferralsource()

        End Sub

        ''' <summary>
        ''' Prepares the current row for saving: sets the statement kind from its RowState, records
        ''' the old text and flags deletions.
        ''' </summary>
        Private Sub ReadRowReferralsource()

            Gx_mode= Deklarit.Utils.Mode.FromRowState( rowReferralSource.RowState )
            If rowReferralSource.RowState <> DataRowState.Added Then
                _ReferralSourceOriginal = rowReferralSource("ReferralSource", DataRowVersion.Original)
            Else
                _ReferralSourceOriginal = rowReferralSource("ReferralSource")
            End If
            _Gxremove = rowReferralSource.RowState = DataRowState.Deleted
            If _Gxremove Then
                ' A Deleted row's current values cannot be read in ADO.NET, so the delete path
                ' works on a copy holding the original values, key included.
                rowReferralSource = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowReferralSource), ReferralSourceDataSet.ReferralSourceRow)
            End If
        End Sub

        ''' <summary>
        ''' The only rule checked before insert and update: the key must not be Guid.Empty.
        ''' </summary>
        Private Sub CheckExtendedTableReferralsource()

            If CType(Guid.Empty, Guid).Equals(rowReferralSource.ReferralSourceGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "Referral Source GUID"))
            End If

        End Sub

        ''' <summary>
        ''' Reloads the current row's values by key and sets RcdFound126 to 1 when found, 0 when
        ''' not.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim dpgReferralSource As ReadWriteCommand
            Dim ReferralSource As IDataReader
            dpgReferralSource = connDefault.GetNewCommand("SELECT [ReferralSourceGUID], [ReferralSource] FROM [ReferralSource] WHERE [ReferralSourceGUID] = ? ", False)
            If dpgReferralSource.IDbCommand.Parameters.Count = 0 Then
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
            End If
            dpgReferralSource.SetParameterGuid(0, rowReferralSource("ReferralSourceGUID"))
            ReferralSource = dpgReferralSource.FetchData()
            If dpgReferralSource.HasMoreRows Then
                RcdFound126 = 1
                rowReferralSource("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(ReferralSource, 0)
                rowReferralSource("ReferralSource") = dsDefault.Db.GetString(ReferralSource, 1)
                ' Gx_mode ends with the same value it had on entry.
                sMode126 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode126
            Else
                RcdFound126 = 0
            End If
            ReferralSource.Close()
        End Sub

        ''' <summary>
        ''' Checks the key, raises ReferralSourceUpdating, inserts, then raises
        ''' ReferralSourceUpdated.
        ''' </summary>
        Private Sub InsertReferralsource()

            CheckExtendedTableReferralsource()
            AfterConfirmReferralsource()
            Dim dpgReferralSource As Deklarit.Data.ReadWriteCommand
            dpgReferralSource = connDefault.GetNewCommand("INSERT INTO [ReferralSource] ([ReferralSourceGUID], [ReferralSource]) VALUES (?, ?)", False)
            ' Parameters bind to positional ? markers, so they are added in VALUES order; the
            ' count check stops a second set being added to a command that already has them.
            If dpgReferralSource.IDbCommand.Parameters.Count = 0 Then
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSource", SqlDbType.NVarChar, 50))
            End If
            ' With the duplicate-key bit in the mask, a key clash is reported through DupKey and
            ' turned into ReferralSourceDuplicateKeyException below.
            dpgReferralSource.ErrorMask = dpgReferralSource.ErrorMask Or ErrorMask.DuplicateKey
            dpgReferralSource.SetParameterGuid(0, rowReferralSource("ReferralSourceGUID"))
            dpgReferralSource.SetParameter(1, rowReferralSource("ReferralSource"))
            dpgReferralSource.ExecuteStmt()
            If dpgReferralSource.DupKey Then

                Throw New ReferralSourceDataAdapter.ReferralSourceDuplicateKeyException(resManager.GetString("noupdate"))
            End If
            OnReferralSourceUpdated(New ReferralSourceEventArgs(rowReferralSource, StatementType.Insert))
            EndLevelReferralsource()
        End Sub

        ''' <summary>
        ''' Only the text column is written; the key selects the row and is never changed.
        ''' </summary>
        Private Sub UpdateReferralsource()

            CheckExtendedTableReferralsource()
            AfterConfirmReferralsource()
            Dim dpgReferralSource As Deklarit.Data.ReadWriteCommand
            dpgReferralSource = connDefault.GetNewCommand("UPDATE [ReferralSource] SET [ReferralSource]=?  WHERE [ReferralSourceGUID] = ?", False)
            If dpgReferralSource.IDbCommand.Parameters.Count = 0 Then
                ' The text parameter comes first because its marker comes first in the statement.
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSource", SqlDbType.NVarChar, 50))
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
            End If
            dpgReferralSource.SetParameter(0, rowReferralSource("ReferralSource"))
            dpgReferralSource.SetParameterGuid(1, rowReferralSource("ReferralSourceGUID"))
            dpgReferralSource.ExecuteStmt()
            OnReferralSourceUpdated(New ReferralSourceEventArgs(rowReferralSource, StatementType.Update))
            EndLevelReferralsource()
        End Sub

        ''' <summary>
        ''' Removes the stored row by key, working on the original-values copy made by
        ''' ReadRowReferralsource.
        ''' </summary>
        Private Sub Delete()

            Gx_mode = StatementType.Delete
            AfterConfirmReferralsource()
            Dim dpgReferralSource As Deklarit.Data.ReadWriteCommand
            dpgReferralSource = connDefault.GetNewCommand("DELETE FROM [ReferralSource]  WHERE [ReferralSourceGUID] = ?", False)
            If dpgReferralSource.IDbCommand.Parameters.Count = 0 Then
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
            End If
            ' A foreign-key failure is reported through ForeignKeyError rather than stopping here,
            ' so the referencing table can be checked below.
            dpgReferralSource.ErrorMask = dpgReferralSource.ErrorMask Or ErrorMask.ForeignKeyError
            dpgReferralSource.SetParameterGuid(0, rowReferralSource("ReferralSourceGUID"))
            dpgReferralSource.ExecuteStmt()
            If dpgReferralSource.ForeignKeyError Then
                ' Throws ReferrersInvalidDeleteException when Referrers rows still use this key,
                ' which aborts Update and rolls back.
                CheckDeleteErrorsReferralsource()
            End If
            OnReferralSourceUpdated(New ReferralSourceEventArgs(rowReferralSource, StatementType.Delete))
            ' Marks the copy as deleted; the caller's own row keeps its Deleted state until
            ' AcceptChanges.
            rowReferralSource.Delete()
            sMode126 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelReferralsource()
            Gx_mode = sMode126
        End Sub

        ''' <summary>
        ''' Looks for any Referrers row pointing at the current key; one match is enough to refuse
        ''' the delete.
        ''' </summary>
        Private Sub CheckDeleteErrorsReferralsource()

            Dim dpgReferralSource As ReadWriteCommand
            Dim ReferralSource As IDataReader
            dpgReferralSource = connDefault.GetNewCommand("SELECT [ReferrerGUID] FROM [Referrers] WHERE [ReferralSourceGUID] = ? ", False)
            If dpgReferralSource.IDbCommand.Parameters.Count = 0 Then
                dpgReferralSource.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
            End If
            dpgReferralSource.SetParameterGuid(0, rowReferralSource("ReferralSourceGUID"))
            ReferralSource = dpgReferralSource.FetchData()
            If dpgReferralSource.HasMoreRows Then
                ' The reader is closed before throwing so it is not left open on the connection.
                ReferralSource.Close()
                Throw New ReferralSourceDataAdapter.ReferrersInvalidDeleteException(String.Format(resManager.GetString("del"), "Referrers"))
            End If
            ReferralSource.Close()
        End Sub

        Private Sub EndLevelReferralsource()

            IsModified = 0
        End Sub

        ''' <summary>
        ''' Opens a scan limited to the key held in rowReferralSource and copies the first match, if
        ''' any, into that row.
        ''' </summary>
        Private Sub ScanByReferralSourceGUID(startRow As Integer, maxRows As Integer)
            m_WhereString = " WHERE TM1.[ReferralSourceGUID] = ?"

            Dim sSelectString As String = "SELECT " & m_SelectString126 & _
            "  FROM [ReferralSource] TM1" & m_WhereString & _
            "  ORDER BY TM1.[ReferralSourceGUID] "

            cmReferralSourceSelect3 = connDefault.GetNewCommand(sSelectString, False)
            If cmReferralSourceSelect3.IDbCommand.Parameters.Count = 0 Then
                cmReferralSourceSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
            End If
            cmReferralSourceSelect3.SetParameterGuid(0, rowReferralSource("ReferralSourceGUID"))
            ReferralSourceSelect3 = cmReferralSourceSelect3.FetchData()
            RcdFound126 = 0
            ScanLoadReferralsource()
        End Sub

        ''' <summary>
        ''' Opens an unfiltered scan ordered by key and copies the first record into
        ''' rowReferralSource; the fixed order is what FillPage counts its skipped rows against.
        ''' </summary>
        Private Sub ScanStartReferralsource(startRow As Integer, maxRows As Integer)
            m_WhereString = ""

            Dim sSelectString As String = "SELECT " & m_SelectString126 & _
            "  FROM [ReferralSource] TM1" & m_WhereString & _
            "  ORDER BY TM1.[ReferralSourceGUID] "

            cmReferralSourceSelect3 = connDefault.GetNewCommand(sSelectString, False)

            ReferralSourceSelect3 = cmReferralSourceSelect3.FetchData()
            RcdFound126 = 0
            ScanLoadReferralsource()
        End Sub

        ''' <summary>
        ''' Advances the reader one record and copies it into rowReferralSource if there is one.
        ''' </summary>
        Private Sub ScanNextReferralsource()
            cmReferralSourceSelect3.HasMoreRows = ReferralSourceSelect3.Read
            RcdFound126 = 0
            ScanLoadReferralsource()
        End Sub

        ''' <summary>
        ''' Advances without copying; used for the rows that FillPage skips.
        ''' </summary>
        Private Sub SkipNextReferralsource()
            cmReferralSourceSelect3.HasMoreRows = ReferralSourceSelect3.Read
            RcdFound126 = 0
            If cmReferralSourceSelect3.HasMoreRows Then
                RcdFound126 = 1
            End If
        End Sub

        ''' <summary>
        ''' When the reader is past its end, RcdFound126 keeps the 0 its caller set.
        ''' </summary>
        Private Sub ScanLoadReferralsource()
            Gx_mode = StatementType.Select
            If cmReferralSourceSelect3.HasMoreRows Then
                RcdFound126 = 1
                rowReferralSource("ReferralSourceGUID") = dsDefault.Db.GetGuidNE(ReferralSourceSelect3, 0)
                rowReferralSource("ReferralSource") = dsDefault.Db.GetString(ReferralSourceSelect3, 1)
            End If
        End Sub

        Private Sub ScanEndReferralsource()
                ReferralSourceSelect3.Close()
        End Sub

        ''' <summary>
        ''' Uses the mode set by ReadRowReferralsource or Delete.
        ''' </summary>
        Private Sub AfterConfirmReferralsource()
            OnReferralSourceUpdating(New ReferralSourceEventArgs(rowReferralSource, Gx_mode))
        End Sub

        ''' <summary>
        ''' A fresh detached row for the next record, so the row just added is not overwritten.
        ''' </summary>
        Private Sub CreateNewRowReferralsource()

            rowReferralSource = ReferralSourceSet.ReferralSource.NewReferralSourceRow()
        End Sub

        ''' <summary>
        ''' Starts from an empty new row because ScanStartReferralsource copies the first record
        ''' into it.
        ''' </summary>
        Private Sub LoadChildReferralsource(startRow As Integer, maxRows As Integer)
            Dim ECFlagReferralsource As Boolean
            CreateNewRowReferralsource()
            ECFlagReferralsource = ReferralSourceSet.EnforceConstraints
            ' BeginLoadData suspends notifications, index upkeep and constraints while rows are
            ' added; EndLoadData restores them, then the saved EnforceConstraints value is put
            ' back.
            ReferralSourceSet.ReferralSource.BeginLoadData()
            ScanStartReferralsource(startRow, maxRows)
            LoadDataReferralsource(startRow, maxRows)
            ReferralSourceSet.ReferralSource.EndLoadData()
            ReferralSourceSet.EnforceConstraints = ECFlagReferralsource
        End Sub

        ''' <summary>
        ''' Walks the open cursor: skip startRow records, then add rows until maxRows are added or
        ''' the reader ends; the reader is closed at the end in both cases.
        ''' </summary>
        Private Sub LoadDataReferralsource(startRow As Integer, maxRows As Integer)

            Dim rowCount As Integer

            ' Each pass moves one record; if the reader ends first, RcdFound126 becomes 0 and
            ' nothing is added.
            While RcdFound126 <> 0 AndAlso startRow > 0
                SkipNextReferralsource()

                startRow -= 1
            End While
            rowCount = 0
            If RcdFound126 <> 0 Then
                ' Copies the record under the cursor after the skips, since SkipNextReferralsource
                ' does not copy.
                ScanLoadReferralsource()
                While RcdFound126 <> 0 AndAlso rowCount <> maxRows
                    rowCount = rowCount + 1

                    LoadRowReferralsource()
                    CreateNewRowReferralsource()
                    ' After the last wanted row one more record is read into the spare row, which
                    ' is then never added.
                    ScanNextReferralsource()
                End While
            End If

            ' When the loop stopped at the reader's end RcdFound126 is 0; setting it back to 1
            ' tells callers that rows were found.
            If rowCount > 0 Then
                RcdFound126 = 1
            End If

            ScanEndReferralsource()

        End Sub

        ''' <summary>
        ''' Unlike LoadChildReferralsource, this keeps the row that already holds the key so the
        ''' keyed scan can read it.
        ''' </summary>
        Private Sub LoadByReferralSourceGUID(startRow As Integer, maxRows As Integer)
            Dim ECFlagReferralsource As Boolean
            ECFlagReferralsource = ReferralSourceSet.EnforceConstraints
            ReferralSourceSet.ReferralSource.BeginLoadData()
            ScanByReferralSourceGUID(startRow, maxRows)
            LoadDataReferralsource(startRow, maxRows)
            ReferralSourceSet.ReferralSource.EndLoadData()
            ReferralSourceSet.EnforceConstraints = ECFlagReferralsource
        End Sub

        Private Sub AddRowReferralsource()

            ReferralSourceSet.ReferralSource.AddReferralSourceRow(rowReferralSource)
        End Sub

        Private Sub OnReferralSourceUpdated(ByVal e As ReferralSourceEventArgs)
            RaiseEvent ReferralSourceUpdated(Me, e)
        End Sub

        Private Sub OnReferralSourceUpdating(ByVal e As ReferralSourceEventArgs)
            RaiseEvent ReferralSourceUpdating(Me, e)
        End Sub

        ''' <summary>
        ''' Disposes the per-call DataStore; each public operation calls this when it finishes.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Runs inside InitializeMembers, before the DataStore is built, so the transaction it
        ''' picks up is the one the connection gets.
        ''' </summary>
        Private Sub Initialize()

            resManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound126 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            _ReferralSourceOriginal = New Object
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                ' The slot may hold Nothing, leaving the property unset.
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Thrown by the keyed Fill when no row has the requested key; the protected constructor
        ''' supports serialization.
        ''' </summary>
        <Serializable()> Public Class ReferralSourceNotFoundException
        	Inherits DataNotFoundException

                Public Sub New()
                    MyBase.New()
                End Sub
                Public Sub New(message As String)
                    MyBase.New(message)
                End Sub
                Public Sub New(message As String, inner As Exception)
                    MyBase.New(message, inner)
                End Sub
                Protected Sub New(info As SerializationInfo, context As StreamingContext)
                    MyBase.New(info, context)
                End Sub
        End Class

        ''' <summary>
        ''' Thrown by InsertReferralsource when the key already exists.
        ''' </summary>
        <Serializable()> Public Class ReferralSourceDuplicateKeyException
        	Inherits DuplicateKeyException

                Public Sub New()
                    MyBase.New()
                End Sub
                Public Sub New(message As String)
                    MyBase.New(message)
                End Sub
                Public Sub New(message As String, inner As Exception)
                    MyBase.New(message, inner)
                End Sub
                Protected Sub New(info As SerializationInfo, context As StreamingContext)
                    MyBase.New(info, context)
                End Sub
        End Class

        ''' <summary>
        ''' Thrown by Delete when Referrers rows still reference the key being deleted.
        ''' </summary>
        <Serializable()> Public Class ReferrersInvalidDeleteException
        	Inherits InvalidDeleteException

                Public Sub New()
                    MyBase.New()
                End Sub
                Public Sub New(message As String)
                    MyBase.New(message)
                End Sub
                Public Sub New(message As String, inner As Exception)
                    MyBase.New(message, inner)
                End Sub
                Protected Sub New(info As SerializationInfo, context As StreamingContext)
                    MyBase.New(info, context)
                End Sub
        End Class

        ''' <summary>
        ''' Given to both update events with the row being written and its statement kind; for
        ''' deletes the row is the original-values copy.
        ''' </summary>
        Public Class ReferralSourceEventArgs
            Inherits EventArgs


            Private m_statementType As StatementType
            Private m_dataRow As ReferralSourceDataSet.ReferralSourceRow

            Public Sub New(row As ReferralSourceDataSet.ReferralSourceRow, statementType As StatementType)
                MyBase.New()
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    StatementType = m_statementType
                End Get
            End Property


            ''' <summary>
            ''' A handler may replace the row held here; the adapter does not read it back after
            ''' raising the event.
            ''' </summary>
            Public Property Row() As ReferralSourceDataSet.ReferralSourceRow
                Get
                    Row = m_dataRow
                End Get
                Set(ByVal Value As ReferralSourceDataSet.ReferralSourceRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

    End Class

End Namespace
