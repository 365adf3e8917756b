' Moves rows of the SQL Server AuditLog table between the database and a typed AuditLogDataSet
' through a Deklarit DataStore, and writes a data set's pending changes back. Every public fill or
' count call runs InitializeMembers to build a fresh DataStore, gets a connection tied to the
' current transaction, runs its query, and disposes the store in Cleanup from a Finally block.
' Loads go from a Load method to a Scan method, which builds the SQL and opens the reader, then to
' LoadDataAuditlog, which copies each reader row into rowAuditLog and adds it to the table. Update
' walks the changed rows in one database transaction. For each row it checks the stored original
' values against a locked copy, raises AuditLogUpdating, runs the INSERT, UPDATE or DELETE, and
' raises AuditLogUpdated. The row, the reader, the mode and the found flag live in instance fields
' shared by all these steps, so calls on one instance run one at a time.
Imports System.Data
Imports System.Data.Common
Imports System.Runtime.Serialization
Imports System.Data.SqlClient
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQL

	''' <summary>
	''' <para>Represents the data access methods for the table <c>AuditLog</c>.</para>
	''' <para>This is a generated class.</para>
	''' </summary>
	Public Class AuditLogDataAdapter
		Implements System.Data.IDataAdapter, IAuditLogDataAdapter
        ''' <summary>
        ''' The data set currently being filled or persisted; each public method reassigns it to the
        ''' caller's set before any row work.
        ''' </summary>
        Private AuditLogSet As AuditLogDataSet
        ''' <summary>
        ''' Passed to every GetReadWriteConnection call; if it is still Nothing, Initialize fills it
        ''' from the thread's named transaction slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Working row. During loads it is a detached new row that a scan fills column by column
		''' before it is added. During Update it is the row being persisted, or a clone holding its
		''' original values when that row is deleted.
		''' </summary>
		Private rowAuditLog As AuditLogDataSet.AuditLogRow
		''' <summary>
		''' Created on first use by GetFillParameters; a non-Nothing Value in its first element
		''' switches Fill(AuditLogDataSet) to loading a single AuditID.
		''' </summary>
		Private fillDataParameters As DbParameter()
		''' <summary>
		''' Column list shared by the four scan queries; its order fixes the ordinals 0 to 8 that
		''' ScanLoadAuditlog and GetByPrimaryKey read.
		''' </summary>
		Private ReadOnly m_SelectString7 As String = "TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue]"
		''' <summary>
		''' Set to 1 while a reader row has just been copied into rowAuditLog and 0 otherwise; after
		''' LoadDataAuditlog it is 1 when at least one row was added, which FillByAuditID returns as
		''' found.
		''' </summary>
		Private RcdFound7 As Short
		Private IsModified As Short
		''' <summary>
		''' Holds the result of the most recent COUNT(*) query.
		''' </summary>
		Private recordCount As Integer
		''' <summary>
		''' SQL text assembled by the scan methods before it is handed to GetCommand.
		''' </summary>
		Private scmdbuf As String
		Private m_WhereString As String
		''' <summary>
		''' True while the row being persisted was deleted in the data set; chooses the Delete path
		''' in Update.
		''' </summary>
		Private _Gxremove As Boolean
		''' <summary>
		''' Holds the result of the first half of the concurrency comparison so the second half can
		''' short-circuit on it.
		''' </summary>
		Private _Condition As Boolean
		''' <summary>
		''' Built new by each InitializeMembers call and disposed by Cleanup, so one store serves
		''' exactly one public call.
		''' </summary>
		Private dsDefault As DataStore
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		Private connDefault As ReadWriteConnection
		''' <summary>
		''' Command and reader pair for the count filtered by client GUID; pairs 2 and 3 serve the
		''' user ID count and the whole-table count.
		''' </summary>
		Private cmAuditLogSelect1 As ReadWriteCommand
		Private AuditLogSelect1 As IDataReader
		Private cmAuditLogSelect2 As ReadWriteCommand
		Private AuditLogSelect2 As IDataReader
		Private cmAuditLogSelect3 As ReadWriteCommand
		Private AuditLogSelect3 As IDataReader
		''' <summary>
		''' Command and reader shared by every scan; ScanNextAuditlog and ScanEndAuditlog work on
		''' whichever query the last scan opened.
		''' </summary>
		Private cmAuditLogSelect6 As ReadWriteCommand
		Private AuditLogSelect6 As IDataReader
		''' <summary>
		''' Statement type of the row in progress; it comes from the row state in ReadRowAuditlog
		''' and is passed to the AuditLogUpdating event.
		''' </summary>
		Private Gx_mode As System.Data.StatementType
		''' <summary>
		''' Save slot used to put Gx_mode back after a temporary change.
		''' </summary>
		Private sMode7 As System.Data.StatementType
		''' <summary>
		''' Snapshot of each column's value as loaded (current values for added rows), compared
		''' against the locked database row before an update or delete.
		''' </summary>
		Private m__AuditDateTimeOriginal As Object
		Private m__AuditUserIDOriginal As Object
		Private m__AuditItemOriginal As Object
		Private m__AuditActionOriginal As Object
		Private m__AuditClientGUIDOriginal As Object
		Private m__AuditFieldNameOriginal As Object
		Private m__AuditOrigValueOriginal As Object
		Private m__AuditCurrValueOriginal As Object

		''' <summary>
		''' <para>Creates a new instance of the data adapter.</para>
		''' </summary>
		Public Sub New()
			' No constructor logic.
		End Sub
		''' <summary>
		''' Has to run before dsDefault is touched. It creates an empty AuditLogSet that callers
		''' then replace with their own set. Initialize runs before the DataStore is built so the
		''' transaction is already taken from the thread slot when the connection is requested.
		''' </summary>
		Private Sub InitializeMembers()
			AuditLogSet = New AuditLogDataSet()
			Initialize()
			' Uses the SQL Server handler, the SqlClient provider name, the configured connection
			' string and the transaction slot name shared with Initialize.
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

#Region "Transaction handling"

		''' <summary>
		''' Gets or sets the tranasction used when handling data.
		''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                ' Set this before a call to run it inside that transaction. Once Initialize copies
                ' a transaction in from the thread slot, it stays on the instance for later calls.
                daCurrentTransaction = value
            End Set
        End Property

#End Region

#Region "Adapter-compatibility"

		''' <summary>
		''' <para>See <see cref="IDbDataAdapter.MissingMappingAction" /> for more information.</para>
		''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IAuditLogDataAdapter.MissingMappingAction
            Get
                ' Always reports Passthrough; the setter ignores its value, so no mapping option
                ' changes how columns are read.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                ' No action.
            End Set
        End Property

		''' <summary>
		''' <para>See <see cref="IDbDataAdapter.MissingSchemaAction" /> for more information.</para>
		''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IAuditLogDataAdapter.MissingSchemaAction
            Get
                ' Always reports Ignore; the typed data set already carries the schema.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                ' No action.
            End Set
        End Property

		''' <summary>
		''' <para>See <see cref="IDbDataAdapter.TableMappings" /> for more information.</para>
		''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IAuditLogDataAdapter.TableMappings
            Get
                ' Returns a new empty collection on every read, so mappings added to it are not
                ' kept.
                Return New DataTableMappingCollection()
            End Get
        End Property

		''' <summary>
		''' <para>See <see cref="IDbDataAdapter.FillSchema" /> for more information.</para>
		''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IAuditLogDataAdapter.FillSchema
            ' Reads no schema from the database; it just returns the tables already in the set. An
            ' empty set gives an upper bound of -1, which yields a zero-length array.
            Dim addedTable(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(addedTable, 0)
            Return addedTable
        End Function

		''' <summary>
		''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
		''' <param name="dataRecord">A record containing the data.</param>
		''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
		Public Overridable Function Fill(ByVal dataSet As AuditLogDataSet, ByVal dataRecord As IDataRecord) As Integer
			' Takes the key from the AuditID column; the cast throws if that value is DBNull or
			' not a Guid.
			Return Me.Fill(dataSet, CType(dataRecord("AuditID"), System.Guid))
		End Function

		''' <summary>
		''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
		''' <param name="dataRecord">A record containing the data.</param>
		''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
		Public Overridable Function Fill(ByVal dataSet As AuditLogDataSet, ByVal dataRecord As DataRow) As Integer
			' Same key lookup as the IDataRecord overload, taken from a DataRow column.
			Return Me.Fill(dataSet, CType(dataRecord("AuditID"), System.Guid))
		End Function

		''' <summary>
		''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
		''' <param name="auditID" >Key parameter.</param>
		''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
		Public Overridable Function Fill(ByVal dataSet As AuditLogDataSet, ByVal auditID As System.Guid) As Integer Implements IAuditLogDataAdapter.Fill
			' A key with no row raises AuditLogNotFoundException, whose message is the "inex"
			' resource formatted with the table's display name.
			If FillByAuditID(dataSet, auditID) = False Then
				Throw New AuditLogNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Audit Log")))
			End If

			' Returns 0 whatever the row count; success is signalled by the absence of the
			' exception.
			Return 0
		End Function

		''' <summary>
		''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
		''' <returns>Number of records affected.</returns>
        Public Overridable Function Fill(ByVal dataSet As AuditLogDataSet) As Integer Implements IAuditLogDataAdapter.Fill
            Dim hasExplicitRowData As Boolean = False

            ' When GetFillParameters has been called and its Value set, this Fill loads a single
            ' entry by the AuditID parameter. The Value must hold a GUID or its string form, or the
            ' Guid constructor fails.
            If (Me.fillDataParameters IsNot Nothing) AndAlso fillDataParameters(0).Value IsNot Nothing Then
                ' Goes through the keyed Fill, so an AuditID with no row throws not-found instead
                ' of leaving the set empty.
                Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))

                hasExplicitRowData = True
            End If

            ' With no parameter value set, the whole table is loaded.
            If hasExplicitRowData = False Then
                Try
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    Me.AuditLogSet = dataSet

                    ' Start 0 with max -1 picks the unbounded SELECT, and the row counter in
                    ' LoadDataAuditlog never equals -1, so every row is read.
                    LoadChildAuditlog(0, -1)
                    ' Marks the loaded rows Unchanged; without this a later Update would see them
                    ' as Added and insert them again.
                    dataSet.AcceptChanges()
                Finally
                    ' Disposes the DataStore even when the query throws.
                    Cleanup()
                End Try
            End If

            Return 0
        End Function

        ''' <summary>
        ''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
        ''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
        ''' </summary>
        ''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
        ''' <param name="auditID" >Key parameter.</param>
        ''' <returns>True if record found, false otherwise.</returns>
        Public Overridable Function FillByAuditID(ByVal dataSet As AuditLogDataSet, ByVal auditID As System.Guid) As Boolean Implements IAuditLogDataAdapter.FillByAuditID
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.AuditLogSet = dataSet

                ' A detached row that carries only the key: ScanByAuditID reads its AuditID as the
                ' query parameter, and the scan then fills and adds this same row.
                rowAuditLog = Me.AuditLogSet.AuditLog.NewAuditLogRow()
                rowAuditLog.AuditID = auditID

                ' Unbounded load of every row with this AuditID.
                LoadByAuditID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound7 is 1 only when LoadDataAuditlog added at least one row, so this returns
            ' False exactly when nothing matched.
            If RcdFound7 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
        ''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
        ''' </summary>
        ''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
        ''' <param name="auditClientGUID" >Key parameter.</param>
        ''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
        Public Overridable Function FillByAuditClientGUID(ByVal dataSet As AuditLogDataSet, ByVal auditClientGUID As System.Guid) As Integer Implements IAuditLogDataAdapter.FillByAuditClientGUID
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.AuditLogSet = dataSet

                ' Carrier row for the AuditClientGUID filter value, read by ScanByAuditClientGUID.
                rowAuditLog = Me.AuditLogSet.AuditLog.NewAuditLogRow()
                rowAuditLog.AuditClientGUID = auditClientGUID

                LoadByAuditClientGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' Returns 0 rather than the number of rows loaded; use GetRecordCountByAuditClientGUID
            ' for a count.
            Return 0
        End Function

        ''' <summary>
        ''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
        ''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
        ''' </summary>
        ''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
        ''' <param name="startRow">First row to retrieve from the result table (zero-based).</param>
        ''' <param name="maxRows">Maximum number of rows to retrieve from the start row (zero-based).</param>
        ''' <param name="auditClientGUID" >Key parameter.</param>
        ''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
        Public Overridable Function FillPageByAuditClientGUID(ByVal dataSet As AuditLogDataSet, ByVal auditClientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAuditLogDataAdapter.FillPageByAuditClientGUID
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.AuditLogSet = dataSet

                rowAuditLog = Me.AuditLogSet.AuditLog.NewAuditLogRow()
                rowAuditLog.AuditClientGUID = auditClientGUID

                ' Start and max go straight to the scan; for example, start 20 with max 10 loads
                ' the 21st to 30th matching rows in AuditID order.
                LoadByAuditClientGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' <para>Gets the number of records filled by the filter procedures.</para>
        ''' </summary>
        ''' <param name="auditClientGUID" >Key parameter.</param>
        ''' <returns>Number of records that would be filled.</returns>
        Public Overridable Function GetRecordCountByAuditClientGUID(ByVal auditClientGUID As System.Guid) As Integer Implements IAuditLogDataAdapter.GetRecordCountByAuditClientGUID
            Dim nCount As Integer

            Try
                InitializeMembers()

                ' The helper opens its own connection on the store created just above.
                nCount = GetInternalRecordCountByAuditClientGUID(auditClientGUID)
            Finally
                Cleanup()
            End Try

            Return nCount
        End Function

        Private Function GetInternalRecordCountByAuditClientGUID(ByVal auditClientGUID As System.Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' NOLOCK reads without shared locks, so the count can include rows from transactions
            ' that have not committed.
            cmAuditLogSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [AuditLog] WITH (NOLOCK) WHERE [AuditClientGUID] = @AuditClientGUID ", False)

            ' Parameters are added only when the command has none, so a command handed back with
            ' its parameters in place gets no duplicates.
            If cmAuditLogSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditClientGUID", DbType.Guid))
            End If

            ' Index 0 is the only parameter, @AuditClientGUID.
            cmAuditLogSelect1.SetParameter(0, auditClientGUID)

            AuditLogSelect1 = cmAuditLogSelect1.FetchData()

            ' A DBNull result is reported as 0.
            If (AuditLogSelect1.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = AuditLogSelect1.GetInt32(0)
            End If
            ' The reader is closed here; the store itself is disposed by the caller's Cleanup.
            AuditLogSelect1.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
        ''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
        ''' </summary>
        ''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
        ''' <param name="auditUserID" >Key parameter.</param>
        ''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
        Public Overridable Function FillByAuditUserID(ByVal dataSet As AuditLogDataSet, ByVal auditUserID As Integer) As Integer Implements IAuditLogDataAdapter.FillByAuditUserID
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.AuditLogSet = dataSet

                ' Carrier row for the AuditUserID filter value, read by ScanByAuditUserID.
                rowAuditLog = Me.AuditLogSet.AuditLog.NewAuditLogRow()
                rowAuditLog.AuditUserID = auditUserID

                LoadByAuditUserID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
        ''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
        ''' </summary>
        ''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
        ''' <param name="startRow">First row to retrieve from the result table (zero-based).</param>
        ''' <param name="maxRows">Maximum number of rows to retrieve from the start row (zero-based).</param>
        ''' <param name="auditUserID" >Key parameter.</param>
        ''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
        Public Overridable Function FillPageByAuditUserID(ByVal dataSet As AuditLogDataSet, ByVal auditUserID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAuditLogDataAdapter.FillPageByAuditUserID
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.AuditLogSet = dataSet

                rowAuditLog = Me.AuditLogSet.AuditLog.NewAuditLogRow()
                rowAuditLog.AuditUserID = auditUserID

                ' Paged the same way as the client GUID version, filtered on AuditUserID instead.
                LoadByAuditUserID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' <para>Gets the number of records filled by the filter procedures.</para>
        ''' </summary>
        ''' <param name="auditUserID" >Key parameter.</param>
        ''' <returns>Number of records that would be filled.</returns>
        Public Overridable Function GetRecordCountByAuditUserID(ByVal auditUserID As Integer) As Integer Implements IAuditLogDataAdapter.GetRecordCountByAuditUserID
            Dim nCount As Integer

            Try
                InitializeMembers()

                nCount = GetInternalRecordCountByAuditUserID(auditUserID)
            Finally
                Cleanup()
            End Try

            Return nCount
        End Function

        Private Function GetInternalRecordCountByAuditUserID(ByVal auditUserID As Integer) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Same NOLOCK count as the client GUID version, filtered on the integer user ID.
            cmAuditLogSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [AuditLog] WITH (NOLOCK) WHERE [AuditUserID] = @AuditUserID ", False)

            If cmAuditLogSelect2.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditUserID", DbType.Int32))
            End If

            cmAuditLogSelect2.SetParameter(0, auditUserID)

            AuditLogSelect2 = cmAuditLogSelect2.FetchData()

            If (AuditLogSelect2.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = AuditLogSelect2.GetInt32(0)
            End If
            AuditLogSelect2.Close()

            Return recordCount
        End Function

		''' <summary>
		''' <para>Fills the specified <see cref="DataSet" /> with data.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="DataSet" /> to add the data to.</param>
		''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IAuditLogDataAdapter.Fill
            ' A typed set is filled directly. Any other DataSet gets a temporary typed set that is
            ' filled and then merged into it.
            Me.AuditLogSet = TryCast(dataSet, AuditLogDataSet)

            If Not Me.AuditLogSet Is Nothing Then
                Return Me.Fill(Me.AuditLogSet)
            Else
                Me.AuditLogSet = New AuditLogDataSet()
                Me.Fill(Me.AuditLogSet)
                ' DataSet.Merge copies the AuditLog table and its rows into the caller's set,
                ' matching tables by name.
                dataSet.Merge(Me.AuditLogSet)

                ' Returns 0 on both branches.
                Return 0
            End If
        End Function

		''' <summary>
		''' <para>Fills the specified <see cref="AuditLogDataSet" /> with data.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="AuditLogDataSet" /> to add the data to.</param>
		''' <param name="startRow">First row to retrieve from the result table (zero-based).</param>
		''' <param name="maxRows">Maximum number of rows to retrieve from the start row (zero-based).</param>
		''' <returns>See <see cref="IDataAdapter.Fill" /> for more information.</returns>
		Public Overridable Function FillPage(ByVal dataSet As AuditLogDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAuditLogDataAdapter.FillPage
			Try
				InitializeMembers()

				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				Me.AuditLogSet = dataSet

				' A negative maxRows loads everything from startRow on; at startRow 0 with maxRows
				' 0 the query is SELECT TOP 0 and nothing loads.
				LoadChildAuditlog(startRow, maxRows)
				dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

			Return 0
		End Function

		''' <summary>
		''' <para>Gets the number of available records.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <returns>Number of records that would be filled.</returns>
		Public Overridable Function GetRecordCount() As Integer Implements IAuditLogDataAdapter.GetRecordCount
			Dim nCount As Integer

			Try
				InitializeMembers()

				' The helper opens its own connection on the store created just above.
				nCount = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try

			Return nCount
		End Function

		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			' Unfiltered count, so no parameter is prepared.
			cmAuditLogSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [AuditLog] WITH (NOLOCK) ", False)

			AuditLogSelect3 = cmAuditLogSelect3.FetchData()

			If (AuditLogSelect3.IsDBNull(0)) Then
				recordCount = 0
			Else
				recordCount = AuditLogSelect3.GetInt32(0)
			End If
            AuditLogSelect3.Close()

            Return recordCount
        End Function

		''' <summary>
		''' <para>Gets the parameters used when executing a fill operation.</para>
		''' <para>See <see cref="IDataAdapter.Fill" /> for more information.</para>
		''' </summary>
		''' <returns>Collection containing one parameter.</returns>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IAuditLogDataAdapter.GetFillParameters
            ' Built once per instance, and the same array is returned each time; setting Value on
            ' its element changes what the next Fill(AuditLogDataSet) does.
            If Me.fillDataParameters Is Nothing Then
                ' Asks the registered SqlClient factory for a provider-specific parameter.
                Dim providerFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

                Dim auditID As DbParameter = providerFactory.CreateParameter()
                ' Only Value is read back by Fill; the name and type describe the key for callers.
                auditID.ParameterName = "AuditID"
                auditID.DbType = DbType.Guid

                Me.fillDataParameters = New DbParameter() {auditID}
            End If

            Return Me.fillDataParameters
        End Function

		''' <summary>
		''' <para>Updates the specified <see cref="DataSet" /> with data.</para>
		''' </summary>
		''' <param name="dataSet">The <see cref="DataSet" /> to persist.</param>
		''' <returns>Number of rows affected.</returns>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IAuditLogDataAdapter.Update
            ' Runs before the cast so the store exists for Cleanup on both branches.
            InitializeMembers()

            Me.AuditLogSet = TryCast(dataSet, AuditLogDataSet)

            ' The connection is taken before the null check, so the ArgumentException branch still
            ' disposes the store first.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not AuditLogSet Is Nothing Then
                Try
                    ' Every row change shares this transaction, so they commit or roll back
                    ' together.
                    connDefault.BeginTransaction()

                    ' The field rowAuditLog is the loop variable, so the helpers below see the
                    ' current row through it.
                    For Each rowAuditLog In AuditLogSet.AuditLog
                        ' Unchanged rows are skipped; Added rows are inserted, and the rest are
                        ' deleted or updated depending on _Gxremove.
                        If Helpers.IsRowChanged(rowAuditLog) Then
                            ' Has to run before the branch: it sets Gx_mode, snapshots original
                            ' values and sets _Gxremove.
                            ReadRowAuditlog()
                            If rowAuditLog.RowState = DataRowState.Added Then
                                InsertAuditlog()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateAuditlog()
                                End If
                            End If
                        End If
                    Next

                    ' AcceptChanges comes only after the commit, so row states reset to Unchanged
                    ' and deleted rows leave the table only when the database kept the changes.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' On any failure the database work is rolled back and AcceptChanges is
                    ' skipped, so the data set keeps its pending changes and can be sent again.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            ' Returns 0, not the number of rows written.
            Return 0
        End Function

#End Region

#Region "Entity manipulation methods"

		''' <summary>
		''' Adds the filled working row to the table; called once per reader row by
		''' LoadDataAuditlog.
		''' </summary>
		Private Sub LoadRowAuditlog()

			AddRowAuditlog()

		End Sub

		Private Sub ReadRowAuditlog()
            ' Maps the row state to a statement type, for example Modified to Update, which later
            ' travels with the AuditLogUpdating event.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAuditLog.RowState)

            ' A deleted row's current values cannot be read or written; DataRow throws for that,
            ' hence the guard.
            If rowAuditLog.RowState <> DataRowState.Deleted Then
                ' Milliseconds are cleared from AuditDateTime before the value is written.
                rowAuditLog("AuditDateTime") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowAuditLog("AuditDateTime"))
            End If

			' Added rows have no Original version, and reading it would throw, so their current
			' values are used instead; the concurrency check skips inserts anyway.
			If rowAuditLog.RowState <> DataRowState.Added Then
				m__AuditDateTimeOriginal = rowAuditLog("AuditDateTime", DataRowVersion.Original)
				m__AuditUserIDOriginal = rowAuditLog("AuditUserID", DataRowVersion.Original)
				m__AuditItemOriginal = rowAuditLog("AuditItem", DataRowVersion.Original)
				m__AuditActionOriginal = rowAuditLog("AuditAction", DataRowVersion.Original)
				m__AuditClientGUIDOriginal = rowAuditLog("AuditClientGUID", DataRowVersion.Original)
				m__AuditFieldNameOriginal = rowAuditLog("AuditFieldName", DataRowVersion.Original)
				m__AuditOrigValueOriginal = rowAuditLog("AuditOrigValue", DataRowVersion.Original)
				m__AuditCurrValueOriginal = rowAuditLog("AuditCurrValue", DataRowVersion.Original)
			Else
				m__AuditDateTimeOriginal = rowAuditLog("AuditDateTime")
				m__AuditUserIDOriginal = rowAuditLog("AuditUserID")
				m__AuditItemOriginal = rowAuditLog("AuditItem")
				m__AuditActionOriginal = rowAuditLog("AuditAction")
				m__AuditClientGUIDOriginal = rowAuditLog("AuditClientGUID")
				m__AuditFieldNameOriginal = rowAuditLog("AuditFieldName")
				m__AuditOrigValueOriginal = rowAuditLog("AuditOrigValue")
				m__AuditCurrValueOriginal = rowAuditLog("AuditCurrValue")
			End If

			' Records the delete before the row is swapped for its clone.
			_Gxremove = (rowAuditLog.RowState = DataRowState.Deleted)

			If _Gxremove Then
				' The clone holds the original values, so the Delete path can read AuditID, which
				' a deleted row no longer exposes.
				rowAuditLog = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowAuditLog), AuditLogDataSet.AuditLogRow)
			End If

		End Sub


		''' <summary>
		''' Reads one row by AuditID into the working row and sets RcdFound7 to 1 or 0.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim dsDataReader As IDataReader

			Dim readCommand As ReadWriteCommand = connDefault.GetCommand("SELECT [AuditID], [AuditDateTime], [AuditUserID], [AuditItem], [AuditAction], [AuditClientGUID], [AuditFieldName], [AuditOrigValue], [AuditCurrValue] FROM [AuditLog] WITH (NOLOCK) WHERE [AuditID] = @AuditID ", False)

			If readCommand.IDbCommand.Parameters.Count = 0 Then
				readCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditID", DbType.Guid))
			End If

			readCommand.SetParameter(0, rowAuditLog("AuditID"))

			dsDataReader = readCommand.FetchData()

			' Relies on FetchData having moved to the first row and set HasMoreRows, since no Read
			' call comes first.
			If readCommand.HasMoreRows Then
				RcdFound7 = 1

				rowAuditLog("AuditID") = dsDefault.Db.GetGuid(dsDataReader, 0)
				rowAuditLog("AuditDateTime") = dsDefault.Db.GetDateTime(dsDataReader, 1)
				rowAuditLog("AuditUserID") = dsDefault.Db.GetInt32(dsDataReader, 2)
				rowAuditLog("AuditItem") = dsDefault.Db.GetString(dsDataReader, 3)
				rowAuditLog("AuditAction") = dsDefault.Db.GetString(dsDataReader, 4)
				rowAuditLog("AuditClientGUID") = dsDefault.Db.GetGuid(dsDataReader, 5)
				rowAuditLog("AuditFieldName") = dsDefault.Db.GetString(dsDataReader, 6)
				rowAuditLog("AuditOrigValue") = dsDefault.Db.GetString(dsDataReader, 7)
				rowAuditLog("AuditCurrValue") = dsDefault.Db.GetString(dsDataReader, 8)
				' Leaves Gx_mode as it was on entry.
				sMode7 = Gx_mode
				Gx_mode = System.Data.StatementType.Select
				Gx_mode = sMode7
			Else
				RcdFound7 = 0
			End If

			dsDataReader.Close()
		End Sub

		''' <summary>
		''' Compares the database row against the snapshot from ReadRowAuditlog, under an update
		''' lock, before an update or delete.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyAuditlog()
			' Inserts have no earlier version to compare, so they skip the check.
			If Gx_mode <> System.Data.StatementType.Insert Then
				Dim dsDataReader As IDataReader

				' UPDLOCK holds an update lock on the row until the transaction ends, so no other
				' writer can change it between this check and the write that follows.
				Dim readCommand As ReadWriteCommand = connDefault.GetCommand("SELECT [AuditID], [AuditDateTime], [AuditUserID], [AuditItem], [AuditAction], [AuditClientGUID], [AuditFieldName], [AuditOrigValue], [AuditCurrValue] FROM [AuditLog] WITH (UPDLOCK) WHERE [AuditID] = @AuditID ", False)

				If readCommand.IDbCommand.Parameters.Count = 0 Then
					readCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditID", DbType.Guid))
				End If

				readCommand.SetParameter(0, rowAuditLog("AuditID"))

				dsDataReader = readCommand.FetchData()

				' A row locked by someone else raises AuditLogDataLockedException; the reader is
				' closed first.
				If readCommand.Locked Then
					dsDataReader.Close()

					Throw New AuditLogDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("AuditLog")))
				End If

				_Condition = False

                ' The missing-row test comes first, so no column is read from an empty reader when
                ' the row is gone.
                If Not readCommand.HasMoreRows OrElse Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__AuditDateTimeOriginal, dsDefault.Db.GetDateTime(dsDataReader, 1)) OrElse Not m__AuditUserIDOriginal.Equals(dsDefault.Db.GetInt32(dsDataReader, 2)) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AuditItemOriginal, dsDefault.Db.GetString(dsDataReader, 3)) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AuditActionOriginal, dsDefault.Db.GetString(dsDataReader, 4)) OrElse Not m__AuditClientGUIDOriginal.Equals(dsDefault.Db.GetGuid(dsDataReader, 5)) Then
					_Condition = True
				End If

				' _Condition leads this test for the same short-circuit reason. For example, if
				' AuditAction was loaded as one value and another user has since changed it,
				' ordinal 4 differs and the whole Update rolls back.
				If _Condition OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AuditFieldNameOriginal, dsDefault.Db.GetString(dsDataReader, 6)) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AuditOrigValueOriginal, dsDefault.Db.GetString(dsDataReader, 7)) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AuditCurrValueOriginal, dsDefault.Db.GetString(dsDataReader, 8)) Then
					dsDataReader.Close()

					Throw New AuditLogDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("AuditLog")))
				End If

				dsDataReader.Close()
			End If
		End Sub

		''' <summary>
		''' Inserts the working row, then raises the events around the write.
		''' </summary>
		Private Sub InsertAuditlog()

			CheckOptimisticConcurrencyAuditlog()
			' Raises AuditLogUpdating before the SQL runs. Column changes a handler makes to the
			' row are written, and an exception thrown there rolls back the batch through Update's
			' Catch.
			AfterConfirmAuditlog()

			' Column order here must match the order in which the parameters are added below,
			' because values are set by index.
			Dim insertCommand As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [AuditLog] ([AuditID], [AuditDateTime], [AuditUserID], [AuditItem], [AuditAction], [AuditClientGUID], [AuditFieldName], [AuditOrigValue], [AuditCurrValue]) VALUES (@AuditID, @AuditDateTime, @AuditUserID, @AuditItem, @AuditAction, @AuditClientGUID, @AuditFieldName, @AuditOrigValue, @AuditCurrValue)", False)

			If insertCommand.IDbCommand.Parameters.Count = 0 Then
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditID", DbType.Guid))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditDateTime", DbType.DateTime))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditUserID", DbType.Int32))
				' Size 50 for AuditItem, fixed length 1 for AuditAction and 100 for
				' AuditFieldName; the two value columns are added without a size.
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditItem", DbType.AnsiString, 50))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditAction", DbType.AnsiStringFixedLength, 1))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditClientGUID", DbType.Guid))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditFieldName", DbType.AnsiString, 100))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditOrigValue", DbType.AnsiString))
				insertCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditCurrValue", DbType.AnsiString))
			End If

			' Duplicate-key errors do not throw from ExecuteStmt; they set DupKey, which is tested
			' just below.
			insertCommand.ErrorMask = insertCommand.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreDuplicateKeyError
			insertCommand.SetParameter(0, rowAuditLog("AuditID"))
			' Datetime values go through the DateTime-specific setter.
			insertCommand.SetParameterDateTimeObject(1, rowAuditLog("AuditDateTime"))
			insertCommand.SetParameter(2, rowAuditLog("AuditUserID"))
			insertCommand.SetParameter(3, rowAuditLog("AuditItem"))
			insertCommand.SetParameter(4, rowAuditLog("AuditAction"))
			insertCommand.SetParameter(5, rowAuditLog("AuditClientGUID"))
			insertCommand.SetParameter(6, rowAuditLog("AuditFieldName"))
			insertCommand.SetParameter(7, rowAuditLog("AuditOrigValue"))
			insertCommand.SetParameter(8, rowAuditLog("AuditCurrValue"))

			' Execute the statement.
			insertCommand.ExecuteStmt()
			If insertCommand.DupKey Then
				' A clash on the key becomes AuditLogDuplicateKeyException with the "noupdate"
				' resource message.
				Throw New AuditLogDuplicateKeyException(resourceManager.GetString("noupdate"))
			End If
			' Raised only after the statement has run.
			Me.OnAuditLogUpdated(New AuditLogEventArgs(rowAuditLog, System.Data.StatementType.Insert))

			EndLevelAuditlog()
		End Sub

		Private Sub UpdateAuditlog()

			CheckOptimisticConcurrencyAuditlog()
			AfterConfirmAuditlog()

			' AuditID is the last parameter because it feeds the WHERE clause after the eight SET
			' columns.
			Dim updateCommand As ReadWriteCommand = connDefault.GetCommand("UPDATE [AuditLog] SET [AuditDateTime]=@AuditDateTime, [AuditUserID]=@AuditUserID, [AuditItem]=@AuditItem, [AuditAction]=@AuditAction, [AuditClientGUID]=@AuditClientGUID, [AuditFieldName]=@AuditFieldName, [AuditOrigValue]=@AuditOrigValue, [AuditCurrValue]=@AuditCurrValue  WHERE [AuditID] = @AuditID", False)

			If updateCommand.IDbCommand.Parameters.Count = 0 Then
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditDateTime", DbType.DateTime))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditUserID", DbType.Int32))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditItem", DbType.AnsiString, 50))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditAction", DbType.AnsiStringFixedLength, 1))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditClientGUID", DbType.Guid))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditFieldName", DbType.AnsiString, 100))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditOrigValue", DbType.AnsiString))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditCurrValue", DbType.AnsiString))
				updateCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditID", DbType.Guid))
			End If

			updateCommand.SetParameterDateTimeObject(0, rowAuditLog("AuditDateTime"))
			updateCommand.SetParameter(1, rowAuditLog("AuditUserID"))
			updateCommand.SetParameter(2, rowAuditLog("AuditItem"))
			updateCommand.SetParameter(3, rowAuditLog("AuditAction"))
			updateCommand.SetParameter(4, rowAuditLog("AuditClientGUID"))
			updateCommand.SetParameter(5, rowAuditLog("AuditFieldName"))
			updateCommand.SetParameter(6, rowAuditLog("AuditOrigValue"))
			updateCommand.SetParameter(7, rowAuditLog("AuditCurrValue"))
			' Index 8 is the key, matching the last parameter added above.
			updateCommand.SetParameter(8, rowAuditLog("AuditID"))

			' Execute the statement.
			updateCommand.ExecuteStmt()
			Me.OnAuditLogUpdated(New AuditLogEventArgs(rowAuditLog, System.Data.StatementType.Update))

			EndLevelAuditlog()
		End Sub

		''' <summary>
		''' Deletes the row by AuditID, using the original-value clone made in ReadRowAuditlog.
		''' </summary>
		Private Sub Delete()
			' Forced to Delete so the concurrency check runs and the Updating event reports a
			' delete.
			Gx_mode = System.Data.StatementType.Delete

			CheckOptimisticConcurrencyAuditlog()
			AfterConfirmAuditlog()

			Dim deleteCommand As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [AuditLog]  WHERE [AuditID] = @AuditID", False)

			If deleteCommand.IDbCommand.Parameters.Count = 0 Then
				deleteCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditID", DbType.Guid))
			End If

			' Integrity errors are kept out of the error mask for this DELETE, so ExecuteStmt raises them.
			deleteCommand.ErrorMask = deleteCommand.ErrorMask And Not Deklarit.Data.ErrorMask.IgnoreIntegrityError
			' The key comes from the clone, which still holds the original AuditID.
			deleteCommand.SetParameter(0, rowAuditLog("AuditID"))

			deleteCommand.ExecuteStmt()
			Me.OnAuditLogUpdated(New AuditLogEventArgs(rowAuditLog, System.Data.StatementType.Delete))

			rowAuditLog.Delete()
			' Gx_mode is held at Delete while EndLevelAuditlog runs, then put back to the saved
			' value.
			sMode7 = Gx_mode
			Gx_mode = System.Data.StatementType.Delete

			EndLevelAuditlog()
			Gx_mode = sMode7
		End Sub

		''' <summary>
		''' Resets the modified flag after each row is written.
		''' </summary>
		Private Sub EndLevelAuditlog()
			IsModified = 0
		End Sub

		''' <summary>
		''' Builds one of three query shapes. A negative maxRows gives an unbounded ordered SELECT.
		''' maxRows of 0 or more at startRow 0 gives SELECT TOP maxRows, for example TOP 25. Any
		''' other start gives a ROW_NUMBER window; startRow 40 with maxRows 20 keeps DK_PAGENUM 41
		''' to 60.
		''' </summary>
		Private Sub ScanByAuditID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[AuditID] = @AuditID"

			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString7 + "  FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID]"
				Else
					' The outer SELECT * also returns DK_PAGENUM as a tenth column, which
					' ScanLoadAuditlog ignores because it reads only ordinals 0 to 8.
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString7 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AuditID] ) AS DK_PAGENUM   FROM [AuditLog] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " + m_SelectString7 + " FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID] "
			End If

			cmAuditLogSelect6 = connDefault.GetCommand(scmdbuf, False)

			If cmAuditLogSelect6.IDbCommand.Parameters.Count = 0 Then
				cmAuditLogSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditID", DbType.Guid))
			End If

			' The filter value comes from the carrier row set by the public caller; only integers
			' are joined into the SQL text, and the filter itself goes through this parameter.
			cmAuditLogSelect6.SetParameter(0, rowAuditLog("AuditID"))

			AuditLogSelect6 = cmAuditLogSelect6.FetchData()

			' Cleared before ScanLoadAuditlog sets it from the first reader row.
			RcdFound7 = 0

			ScanLoadAuditlog()

			' Also closes the reader once loading ends.
			LoadDataAuditlog(maxRows)
		End Sub

		''' <summary>
		''' Same three query shapes as ScanByAuditID, filtered on AuditClientGUID.
		''' </summary>
		Private Sub ScanByAuditClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[AuditClientGUID] = @AuditClientGUID"

			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString7 + "  FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString7 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AuditID] ) AS DK_PAGENUM   FROM [AuditLog] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " + m_SelectString7 + " FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID] "
			End If

			cmAuditLogSelect6 = connDefault.GetCommand(scmdbuf, False)

			If cmAuditLogSelect6.IDbCommand.Parameters.Count = 0 Then
				cmAuditLogSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditClientGUID", DbType.Guid))
			End If

			' The client GUID is taken from the carrier row set in FillByAuditClientGUID or
			' FillPageByAuditClientGUID.
			cmAuditLogSelect6.SetParameter(0, rowAuditLog("AuditClientGUID"))

			AuditLogSelect6 = cmAuditLogSelect6.FetchData()

			RcdFound7 = 0

			ScanLoadAuditlog()

			LoadDataAuditlog(maxRows)
		End Sub

		''' <summary>
		''' Same three query shapes, filtered on the integer AuditUserID.
		''' </summary>
		Private Sub ScanByAuditUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[AuditUserID] = @AuditUserID"

			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString7 + "  FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString7 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AuditID] ) AS DK_PAGENUM   FROM [AuditLog] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " + m_SelectString7 + " FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID] "
			End If

			cmAuditLogSelect6 = connDefault.GetCommand(scmdbuf, False)

			If cmAuditLogSelect6.IDbCommand.Parameters.Count = 0 Then
				cmAuditLogSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AuditUserID", DbType.Int32))
			End If

			cmAuditLogSelect6.SetParameter(0, rowAuditLog("AuditUserID"))

			AuditLogSelect6 = cmAuditLogSelect6.FetchData()

			RcdFound7 = 0

			ScanLoadAuditlog()

			LoadDataAuditlog(maxRows)
		End Sub

		''' <summary>
		''' Same three query shapes with an empty WHERE, so the whole table is read and no parameter
		''' is needed.
		''' </summary>
		Private Sub ScanStartAuditlog(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""

			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString7 + "  FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString7 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AuditID] ) AS DK_PAGENUM   FROM [AuditLog] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " + m_SelectString7 + " FROM [AuditLog] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[AuditID] "
			End If

			cmAuditLogSelect6 = connDefault.GetCommand(scmdbuf, False)

			AuditLogSelect6 = cmAuditLogSelect6.FetchData()

			RcdFound7 = 0

			ScanLoadAuditlog()

			LoadDataAuditlog(maxRows)
		End Sub

		''' <summary>
		''' Advances the reader and copies the new row, if there is one, into the working row;
		''' RcdFound7 stays 0 when the reader is exhausted.
		''' </summary>
		Private Sub ScanNextAuditlog()
			cmAuditLogSelect6.HasMoreRows = AuditLogSelect6.Read()

			RcdFound7 = 0
			ScanLoadAuditlog()
		End Sub

		''' <summary>
		''' Copies ordinals 0 to 8, in the order of m_SelectString7, into the working row when the
		''' reader is positioned on a row.
		''' </summary>
		Private Sub ScanLoadAuditlog()
			Gx_mode = System.Data.StatementType.Select

			If cmAuditLogSelect6.HasMoreRows Then
				RcdFound7 = 1

				rowAuditLog("AuditID") = dsDefault.Db.GetGuid(AuditLogSelect6, 0)
				rowAuditLog("AuditDateTime") = dsDefault.Db.GetDateTime(AuditLogSelect6, 1)
				rowAuditLog("AuditUserID") = dsDefault.Db.GetInt32(AuditLogSelect6, 2)
				rowAuditLog("AuditItem") = dsDefault.Db.GetString(AuditLogSelect6, 3)
				rowAuditLog("AuditAction") = dsDefault.Db.GetString(AuditLogSelect6, 4)
				rowAuditLog("AuditClientGUID") = dsDefault.Db.GetGuid(AuditLogSelect6, 5)
				rowAuditLog("AuditFieldName") = dsDefault.Db.GetString(AuditLogSelect6, 6)
				rowAuditLog("AuditOrigValue") = dsDefault.Db.GetString(AuditLogSelect6, 7)
				rowAuditLog("AuditCurrValue") = dsDefault.Db.GetString(AuditLogSelect6, 8)

			End If
		End Sub

		''' <summary>
		''' Closes the shared scan reader; called once at the end of LoadDataAuditlog.
		''' </summary>
		Private Sub ScanEndAuditlog()
			AuditLogSelect6.Close()
		End Sub

		''' <summary>
		''' Raises the pre-write event with the row and the current Gx_mode.
		''' </summary>
		Private Sub AfterConfirmAuditlog()
			OnAuditLogUpdating(New AuditLogEventArgs(rowAuditLog, Gx_mode))
		End Sub
        ''' <summary>
        ''' Creates a detached row; it joins the table only through LoadRowAuditlog, so the spare
        ''' row created after the last read is never added.
        ''' </summary>
        Private Sub CreateNewRowAuditlog()
            rowAuditLog = Me.AuditLogSet.AuditLog.NewAuditLogRow()
        End Sub



		''' <summary>
		''' Loads the whole table, or one page of it, in AuditID order.
		''' </summary>
		Private Sub LoadChildAuditlog(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowAuditlog()

			Dim oldEnforceConstraints As Boolean = Me.AuditLogSet.EnforceConstraints
            ' BeginLoadData suspends notifications, index upkeep and constraints while rows are
            ' added; EndLoadData turns them back on and throws ConstraintException if the loaded
            ' rows break a constraint.
            Me.AuditLogSet.AuditLog.BeginLoadData()
			ScanStartAuditlog(startRow, maxRows)
            Me.AuditLogSet.AuditLog.EndLoadData()
            Me.AuditLogSet.EnforceConstraints = oldEnforceConstraints
        End Sub
		''' <summary>
		''' Adds rows until the reader ends or count reaches maxRows. With maxRows -1 the count
		''' never matches, so only the end of the reader stops the loop. With maxRows 2 the loop
		''' stops after two rows even if more were read.
		''' </summary>
		Private Sub LoadDataAuditlog(ByVal maxRows As Integer)
			Dim count As Integer = 0

			If RcdFound7 <> 0 Then
				' Copies the current reader row into the working row again, giving the same values
				' the scan already wrote.
				Me.ScanLoadAuditlog()

				While RcdFound7 <> 0 AndAlso count <> maxRows
					count += 1
					Me.LoadRowAuditlog()

					' A fresh row is needed before each read, because the row just added now
					' belongs to the table.
					Me.CreateNewRowAuditlog()
					Me.ScanNextAuditlog()
				End While

			End If

			' Restores the found flag after the final ScanNextAuditlog has cleared it at the end
			' of the reader.
			If count > 0 Then
				RcdFound7 = 1
			End If

            Me.ScanEndAuditlog()

			' Points rowAuditLog at the last added row instead of the spare detached one.
			If AuditLogSet.AuditLog.Count > 0 Then
				rowAuditLog = AuditLogSet.AuditLog(AuditLogSet.AuditLog.Count - 1)
			End If
		End Sub

        ''' <summary>
        ''' Loads by AuditID with data loading suspended; the saved EnforceConstraints value is put
        ''' back afterwards.
        ''' </summary>
        Private Sub LoadByAuditID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforceConstraints As Boolean = Me.AuditLogSet.EnforceConstraints
            Me.AuditLogSet.AuditLog.BeginLoadData()
            ScanByAuditID(startRow, maxRows)
            Me.AuditLogSet.AuditLog.EndLoadData()
            Me.AuditLogSet.EnforceConstraints = oldEnforceConstraints

            If AuditLogSet.AuditLog.Count > 0 Then
                rowAuditLog = AuditLogSet.AuditLog(AuditLogSet.AuditLog.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Loads by user ID with data loading suspended; the saved EnforceConstraints value is put
        ''' back afterwards.
        ''' </summary>
        Private Sub LoadByAuditUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforceConstraints As Boolean = Me.AuditLogSet.EnforceConstraints
            Me.AuditLogSet.AuditLog.BeginLoadData()
            ScanByAuditUserID(startRow, maxRows)
            Me.AuditLogSet.AuditLog.EndLoadData()
            Me.AuditLogSet.EnforceConstraints = oldEnforceConstraints

            If AuditLogSet.AuditLog.Count > 0 Then
                rowAuditLog = AuditLogSet.AuditLog(AuditLogSet.AuditLog.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Loads by client GUID with data loading suspended; the saved EnforceConstraints value is
        ''' put back afterwards.
        ''' </summary>
        Private Sub LoadByAuditClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforceConstraints As Boolean = Me.AuditLogSet.EnforceConstraints
            Me.AuditLogSet.AuditLog.BeginLoadData()
            ScanByAuditClientGUID(startRow, maxRows)
            Me.AuditLogSet.AuditLog.EndLoadData()
            Me.AuditLogSet.EnforceConstraints = oldEnforceConstraints

            If AuditLogSet.AuditLog.Count > 0 Then
                rowAuditLog = AuditLogSet.AuditLog(AuditLogSet.AuditLog.Count - 1)
            End If
        End Sub

		''' <summary>
		''' Attaches the detached working row to the table while BeginLoadData is in effect.
		''' </summary>
		Private Sub AddRowAuditlog()
            Me.AuditLogSet.AuditLog.AddAuditLogRow(Me.rowAuditLog)
        End Sub

#End Region

#Region "Events"

		''' <summary>
		''' <para>Raised after a row of the table has been persisted.</para>
		''' </summary>
		Public Event AuditLogUpdated As AuditLogUpdateEventHandler

		''' <summary>
		''' AuditLogUpdatedEvent is the backing field the compiler creates for the event; it is
		''' Nothing when no handler is attached.
		''' </summary>
		Private Sub OnAuditLogUpdated(ByVal e As AuditLogEventArgs)
			If Not AuditLogUpdatedEvent Is Nothing Then
				RaiseEvent AuditLogUpdated(Me, e)
			End If
		End Sub

		''' <summary>
		''' <para>Raised before a row of the table is persisted.</para>
		''' </summary>
		Public Event AuditLogUpdating As AuditLogUpdateEventHandler

		''' <summary>
		''' Raised from AfterConfirmAuditlog before each INSERT, UPDATE or DELETE, so a handler can
		''' change the row or stop the write by throwing.
		''' </summary>
		Private Sub OnAuditLogUpdating(ByVal e As AuditLogEventArgs)
			If Not AuditLogUpdatingEvent Is Nothing Then
				RaiseEvent AuditLogUpdating(Me, e)
			End If
		End Sub

#End Region

		''' <summary>
		''' Disposes the per-call DataStore; the next public call gets a new one from
		''' InitializeMembers.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		''' <summary>
		''' Resets the per-call fields and resolves the transaction before each public call.
		''' </summary>
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' The "Tables" resources in this assembly supply the table display names used in
			' exception messages.
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound7 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			' Placeholder objects until ReadRowAuditlog fills the snapshot with real row values.
			m__AuditDateTimeOriginal = New Object()
			m__AuditUserIDOriginal = New Object()
			m__AuditItemOriginal = New Object()
			m__AuditActionOriginal = New Object()
			m__AuditClientGUIDOriginal = New Object()
			m__AuditFieldNameOriginal = New Object()
			m__AuditOrigValueOriginal = New Object()
			m__AuditCurrValueOriginal = New Object()
			_Condition = False
			IsModified = 0
			m_WhereString = ""
			If Transaction Is Nothing Then
				' Thread.GetNamedDataSlot creates the slot if it does not exist, and GetData
				' returns Nothing when no transaction was stored there, leaving Transaction unset.
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub

		''' <summary>
		''' <para>Event data for the row update events.</para>
		''' </summary>
		Public Class AuditLogEventArgs
			Inherits System.EventArgs

			''' <summary>
			''' Event data for AuditLogUpdating and AuditLogUpdated: the affected row and the
			''' statement type being run.
			''' </summary>
			Private m_statementType As System.Data.StatementType
			Private m_dataRow As AuditLogDataSet.AuditLogRow

			Public Sub New(ByVal row As AuditLogDataSet.AuditLogRow, ByVal statementType As System.Data.StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As System.Data.StatementType
				Get
					Return m_statementType
				End Get
			End Property

			''' <summary>
			''' Replacing Row changes only this args object; the adapter keeps writing from its own
			''' reference. Changing columns of the row a handler receives does reach the database.
			''' </summary>
			Public Property Row() As AuditLogDataSet.AuditLogRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal value As AuditLogDataSet.AuditLogRow)
					m_dataRow = value
				End Set
			End Property
		End Class

		''' <summary>
		''' Thrown by the keyed Fill when no row has the requested AuditID.
		''' </summary>
		<Serializable()> _
		Public Class AuditLogNotFoundException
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
			''' Deserialization constructor that a Serializable exception needs in order to be
			''' rebuilt from a stream.
			''' </summary>
			Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Thrown by the concurrency check when the database reports the row as locked.
		''' </summary>
		<Serializable()> _
		Public Class AuditLogDataLockedException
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

		''' <summary>
		''' Thrown when the database row is missing or differs from the snapshot taken when it was
		''' loaded.
		''' </summary>
		<Serializable()> _
		Public Class AuditLogDataChangedException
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

		''' <summary>
		''' Thrown by InsertAuditlog when the INSERT hits an existing key.
		''' </summary>
		<Serializable()> _
		Public Class AuditLogDuplicateKeyException
			Inherits Deklarit.DuplicateKeyException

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

		''' <summary>
		''' Signature shared by AuditLogUpdating and AuditLogUpdated; sender is the adapter
		''' instance.
		''' </summary>
		Public Delegate Sub AuditLogUpdateEventHandler(ByVal sender As Object, ByVal e As AuditLogEventArgs)

    End Class

End Namespace
