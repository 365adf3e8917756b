' Loads rows of the SQL Server Compact Postcode table into a typed PostcodeDataSet and writes
' changed rows back, serving both the IDataAdapter contract and IPostcodeDataAdapter. Every public
' operation follows the same order: InitializeMembers builds a fresh Deklarit DataStore, a
' read/write connection is obtained for the current transaction, the work runs, and Cleanup
' disposes the store in a Finally block. Reads go through a scan cursor that copies each reader
' row into the shared rowPostcode field and appends it to the table, with row skipping and a row
' limit for paging. Update walks the changed rows inside one transaction, sends each to insert,
' update or delete, raises PostcodeUpdating before and PostcodeUpdated after each statement, and
' rolls back on the first exception. Foreign key failures are turned into specific exception types
' by querying the related tables.
Imports Deklarit.Utils
Imports System.Reflection
Imports System.Threading
Imports DeklaritLibrary

Namespace MPBF.SQLCE
'''<summary>
'''This class implements the generated table data adapter for the table Postcode.
'''</summary>
Public Class PostcodeDataAdapter
    Implements IDataAdapter, IPostcodeDataAdapter
    ' Data access fields

    Dim PostcodeSet As PostcodeDataSet
    ''' <summary>
    ''' Explicit transaction for all commands; when it is Nothing, Initialize fills it from the
    ''' current thread's named data slot, and later calls on the same adapter keep using that value.
    ''' </summary>
    Dim daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' The row being read or written, shared by the fill, scan and update helpers; they take no row
    ''' argument, so they depend on the public methods setting this field first and calling them in
    ''' order.
    ''' </summary>
    Dim rowPostcode As PostcodeDataSet.PostcodeRow
    ''' <summary>
    ''' Created lazily by GetFillParameters; only element 0, the PostcodeGUID parameter, is read by
    ''' Fill.
    ''' </summary>
    Dim fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    ' Internal fields

    Private RcdFound117 As Short
    Private IsModified As Short
    ''' <summary>
    ''' Holds the last COUNT(*) result; a NULL count is stored as 0.
    ''' </summary>
    Private recordCount As Int32
    Private scmdbuf As String
    ''' <summary>
    ''' WHERE clause of the last scan, with its leading space; empty for the unfiltered scan.
    ''' </summary>
    Private m_WhereString As String
    ''' <summary>
    ''' True when the row being processed by Update is in Deleted state; set by ReadRowPostcode and
    ''' used by Update to send the row to Delete.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Recreated by every InitializeMembers call and disposed by Cleanup, so each store lasts for
    ''' one public operation.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Reads table display names from the "Tables" resources of the executing assembly, used in
    ''' not-found messages.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' Connection taken from dsDefault for the current transaction; every read, insert, update and
    ''' delete command is created from it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

#Region " Table Select Command Objects for Postcode "
    ''' <summary>
    ''' Commands and readers for the two COUNT queries (1 and 2) and the row scan (4);
    ''' PostcodeSelect4 stays open across ScanNextPostcode and SkipNextPostcode calls until
    ''' ScanEndPostcode closes it.
    ''' </summary>
    Private cmPostcodeSelect1 As Deklarit.Data.ReadWriteCommand
    Private PostcodeSelect1 As System.Data.IDataReader
    Private cmPostcodeSelect2 As Deklarit.Data.ReadWriteCommand
    Private PostcodeSelect2 As System.Data.IDataReader
    Private cmPostcodeSelect4 As Deklarit.Data.ReadWriteCommand
    Private PostcodeSelect4 As System.Data.IDataReader
#End Region

    ''' <summary>
    ''' Statement type passed to the PostcodeUpdating event; taken from the row state, forced to
    ''' Delete by Delete, and set to Select while scanning.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode117 As System.Data.StatementType
    ''' <summary>
    ''' Column values captured by ReadRowPostcode: the Original version for existing rows, the
    ''' current values for added rows.
    ''' </summary>
    Private m__SuburbOriginal As Object
    Private m__PostcodeOriginal As Object
    Private m__StateIDOriginal As Object
    ''' <summary>
    ''' The column order here fixes the reader indexes 0 to 3 that ScanLoadPostcode reads, so any
    ''' column added or reordered here must be matched there.
    ''' </summary>
    Private ReadOnly m_SelectString117 As String = "TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID]"

	''' <summary>
	''' Must run before any database work: it replaces PostcodeSet with an empty set, resets the
	''' per-operation fields through Initialize, and creates the DataStore that Cleanup later
	''' disposes; callers then point PostcodeSet back at the caller's set.
	''' </summary>
	Private Sub InitializeMembers()
		PostcodeSet = New PostcodeDataSet()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub	

    ' Public methods

    ''' <summary>
    ''' Allows you to explicitly specify the transaction to use for all actions that modify the database.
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
    ''' Fixed at Passthrough; the setter discards whatever value is assigned.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore; as with MissingMappingAction, assignments are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' Do nothing
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' Each read returns a new empty collection, so entries added through this property are
            ' not kept.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType; it only returns, in a new array,
    ''' the tables the given set already holds.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tempArray(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(tempArray, 0)
        Return tempArray
    End Function

    ''' <summary>
    ''' Fill one record into the PostcodeDataSet from the SQLCE DB.  The table is filled with a table Postcode row to be modified.
    ''' </summary>
    ''' <remarks>
    ''' <para>
    ''' This method fills a single PostcodeRow with data from the database table Postcode.  The PostcodeRow 
    ''' is typically modified and then written back to the database by the PostcodeDataAdapter Update() method.
    ''' </para>
    ''' </remarks>
    ''' <param name="dataSet">A PostcodeDataSet to be filled with data from the Postcode database table</param>
    ''' <param name="dataRecord">An IDataRecord whose PostcodeGUID field identifies the record to fill</param>
    ''' <returns>0</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ' CType to Guid throws InvalidCastException when the field holds DBNull or a non-Guid
        ' value, before any database access.
        Return Me.Fill(dataSet, CType(dataRecord("PostcodeGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Fill one record into the PostcodeDataSet from the SQLCE DB.  The table is filled with a table Postcode row to be modified.
    ''' </summary>
    ''' <remarks>
    ''' <para>
    ''' This method fills a single PostcodeRow with data from the database table Postcode.  The PostcodeRow 
    ''' is typically modified and then written back to the database by the PostcodeDataAdapter Update() method.
    ''' </para>
    ''' </remarks>
    ''' <param name="dataSet">A PostcodeDataSet to be filled with data from the Postcode database table</param>
    ''' <param name="dataRecord">A DataRow whose PostcodeGUID column identifies the record to fill</param>
    ''' <returns>0</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		' Same conversion rule as the IDataRecord overload: the PostcodeGUID column must hold a
		' Guid value.
		Return Me.Fill(dataSet, CType(dataRecord("PostcodeGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Fill one record into the PostcodeDataSet from the SQLCE DB.  The table is filled with a table Postcode row to be modified.
    ''' </summary>
    ''' <remarks>
    ''' <para>
    ''' This method fills a single PostcodeRow with data from the database table Postcode.  The PostcodeRow 
    ''' is typically modified and then written back to the database by the PostcodeDataAdapter Update() method.
    ''' If no record is found, a PostcodeNotFoundException is thrown.
    ''' </para>
    ''' </remarks>
    ''' <param name="dataSet">A PostcodeDataSet to be filled with data from the Postcode database table</param>
    ''' <param name="postcodeGUID">A Guid indicating the requested record whose data the PostcodeDataSet is filled with</param>
    ''' <returns>0</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet, ByVal postcodeGUID As System.Guid) As Integer Implements IPostcodeDataAdapter.Fill
		' FillByPostcodeGUID does the loading; this overload only turns its False result into
		' PostcodeNotFoundException, whose message is the "inex" resource formatted with the
		' table's display name.
		If (Not Me.FillByPostcodeGUID(dataSet, postcodeGUID)) Then
			Throw New PostcodeNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Postcode")))
		End If
		Return 0
    End Function

    ''' <summary>
    ''' Fill the PostcodeDataSet from the SQLCE DB.
    ''' </summary>
    ''' <remarks>
    ''' <para>
    ''' If fill parameters have been set, the single record whose PostcodeGUID is the value of the first
    ''' fill parameter is filled; the value must be a 36 character Guid string in the following format : </para>
    ''' <para><b> xxxxxxxx-xxxx-xxxx-xxxx-xxxxxxxxxxxx</b></para>
    ''' <para>x = [0-9 | A-F | a-f]</para>
    ''' <para>Otherwise all records of the Postcode table are filled.</para>
    ''' </remarks>
    ''' <param name="dataSet">A PostcodeDataSet to be filled with data from the Postcode database table</param>
    ''' <returns>0</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As PostcodeDataSet) As Integer Implements IPostcodeDataAdapter.Fill
        ' The first fill parameter must hold a Guid string. New Guid throws a FormatException for
        ' any other text; an unset value loads all rows.
        If (Not (fillDataParameters Is Nothing)) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' Fill parameters
            Me.Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
        Else
            ' All records
            Try
                Me.InitializeMembers()
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ' PostcodeSet has to be pointed at the caller's set after InitializeMembers, which
                ' replaced it with a new empty one.
                PostcodeSet = dataSet
                ' Loads every row: startRow 0 skips nothing, and maxRows -1 never equals the loop
                ' counter, so LoadDataPostcode reads to the end of the table.
                Me.LoadChildPostcode(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not send
                ' them back as inserts.
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when a row with the key was found and loaded. The key reaches the query through
    ''' rowPostcode, which is why it is set on a new detached row before LoadByPostcodeGUID runs.
    ''' </summary>
    Public Overridable Overloads Function FillByPostcodeGUID(ByVal dataSet As PostcodeDataSet, ByVal postcodeGUID As System.Guid) As Boolean Implements IPostcodeDataAdapter.FillByPostcodeGUID
        Me.InitializeMembers()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            PostcodeSet = dataSet
            rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
            ' ScanByPostcodeGUID reads its parameter from this row; the same row object then
            ' receives the loaded columns and is added to the table.
            rowPostcode.PostcodeGUID = postcodeGUID
            Me.LoadByPostcodeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        ' RcdFound117 is read after Cleanup; it is a plain field of the adapter, so disposing the
        ' store leaves it unchanged.
        If (RcdFound117 = 0) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads all rows whose StateID matches, in PostcodeGUID order, through the same detached-row
    ''' hand-off as FillByPostcodeGUID; no match leaves the table as it was and still returns 0.
    ''' </summary>
    Public Overridable Function FillByStateID(ByVal dataSet As PostcodeDataSet, ByVal stateID As Integer) As Integer Implements IPostcodeDataAdapter.FillByStateID
        Me.InitializeMembers()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            PostcodeSet = dataSet
            rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
            rowPostcode.StateID = stateID
            Me.LoadByStateID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paging over the StateID filter: startRow 20 with maxRows 10 reads and discards the first 20
    ''' matching rows on the client, then loads the next 10; maxRows -1 loads all remaining rows and
    ''' maxRows 0 loads none.
    ''' </summary>
    Public Overridable Function FillPageByStateID(ByVal dataSet As PostcodeDataSet, ByVal stateID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPostcodeDataAdapter.FillPageByStateID
        Me.InitializeMembers()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            PostcodeSet = dataSet
            rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
            rowPostcode.StateID = stateID
            Me.LoadByStateID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The count runs on its own fresh DataStore and connection, independent of any earlier Fill.
    ''' </summary>
    Public Overridable Function GetRecordCountByStateID(ByVal stateID As Integer) As Integer Implements IPostcodeDataAdapter.GetRecordCountByStateID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByStateID(stateID)
        Finally
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The '?' placeholder is bound by position; the StateID parameter is created only when the
    ''' command carries none yet, then set at index 0.
    ''' </summary>
    Private Function GetInternalRecordCountByStateID(ByVal stateID As Integer) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.cmPostcodeSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Postcode] WHERE [StateID] = ? ", False)
        If cmPostcodeSelect1.IDbCommand.Parameters.Count = 0 Then
            cmPostcodeSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StateID", System.Data.SqlDbType.Int))
        End If
        cmPostcodeSelect1.SetParameter(0, stateID)
        Me.PostcodeSelect1 = Me.cmPostcodeSelect1.FetchData()
        If Me.PostcodeSelect1.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = Me.PostcodeSelect1.GetInt32(0)
        End If
        Me.PostcodeSelect1.Close()
        Return Me.recordCount
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IPostcodeDataAdapter.Fill
        ' A DataSet of another type is filled through a new typed set and merged.
        PostcodeSet = TryCast(dataSet, PostcodeDataSet)
        ' A typed set is filled in place, and the result of the typed Fill is returned.
        If Not PostcodeSet Is Nothing Then
            Return Me.Fill(PostcodeSet)
        Else
            PostcodeSet = New PostcodeDataSet
            Me.Fill(PostcodeSet)
            ' Merge copies the loaded rows into the caller's set and adds the Postcode table if it
            ' is missing, which is Merge's default schema action.
            dataSet.Merge(PostcodeSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same paging rule as FillPageByStateID but over the whole table in PostcodeGUID order;
    ''' skipped rows are still read from the database.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As PostcodeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPostcodeDataAdapter.FillPage
        Me.InitializeMembers()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            PostcodeSet = dataSet
            Me.LoadChildPostcode(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IPostcodeDataAdapter.GetRecordCount
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCount()
        Finally
            Me.Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.cmPostcodeSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Postcode] ", False)
        Me.PostcodeSelect2 = Me.cmPostcodeSelect2.FetchData()
        If Me.PostcodeSelect2.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = Me.PostcodeSelect2.GetInt32(0)
        End If
        Me.PostcodeSelect2.Close()
        Return Me.recordCount
    End Function

    ''' <summary>
    ''' Builds the single PostcodeGUID parameter once and returns the same array on later calls, so
    ''' a Value the caller sets on it is seen by Fill(PostcodeDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim postcodeGUIDParam As System.Data.SqlServerCe.SqlCeParameter
            postcodeGUIDParam = New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier)
            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {postcodeGUIDParam}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Only a PostcodeDataSet is accepted; any other DataSet, or Nothing, disposes the store and
    ''' throws ArgumentException.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IPostcodeDataAdapter.Update
        Me.InitializeMembers()
        PostcodeSet = TryCast(dataSet, PostcodeDataSet)
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not PostcodeSet Is Nothing Then
            Try
                ' Every row statement runs in this one transaction on connDefault, which is
                ' committed only after all changed rows have been processed.
                connDefault.BeginTransaction()
                For Each rowPostcode In PostcodeSet.Postcode
                    ' Unchanged rows are skipped. ReadRowPostcode must run first because it sets
                    ' Gx_mode, the original values and _Gxremove, and for deleted rows it swaps
                    ' rowPostcode for a readable copy.
                    If Deklarit.Data.Helpers.IsRowChanged(rowPostcode) Then
                        ReadRowPostcode()
                        ' Routing: an Added row goes to InsertPostcode, a Deleted row to Delete,
                        ' and a Modified row to UpdatePostcode.
                        If rowPostcode.RowState = System.Data.DataRowState.Added Then
                            Me.InsertPostcode()
                        Else
                            If _Gxremove Then
                                Me.Delete()
                            Else
                                Me.UpdatePostcode()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                ' AcceptChanges is reached only after Commit; any exception skips it and the
                ' database work is rolled back.
                dataSet.AcceptChanges()
            Catch ex As System.Exception
                ' Rollback comes before the rethrow; the Finally block still disposes the store.
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Appends the current rowPostcode; LoadDataPostcode then creates a new row because this one
    ''' now belongs to the table.
    ''' </summary>
    Private Sub LoadRowPostcode()
        AddRowPostcode()
    End Sub

    ' Expects a Postcode row to already be set
    Private Sub ReadRowPostcode()
        ' The mode derived from the row state is what PostcodeUpdating handlers receive.
        Gx_mode = Mode.FromRowState(rowPostcode.RowState)
        ' Added rows have no Original version in ADO.NET, so reading one would throw; their
        ' current values are captured instead.
        If rowPostcode.RowState <> System.Data.DataRowState.Added Then
            Me.m__SuburbOriginal = rowPostcode("Suburb", System.Data.DataRowVersion.Original)
            Me.m__PostcodeOriginal = rowPostcode("Postcode", System.Data.DataRowVersion.Original)
            Me.m__StateIDOriginal = rowPostcode("StateID", System.Data.DataRowVersion.Original)
        Else
            Me.m__SuburbOriginal = rowPostcode("Suburb")
            Me.m__PostcodeOriginal = rowPostcode("Postcode")
            Me.m__StateIDOriginal = rowPostcode("StateID")
        End If
        _Gxremove = rowPostcode.RowState = System.Data.DataRowState.Deleted
        If _Gxremove Then
            ' The current version of a Deleted row cannot be read, so the row is replaced by a
            ' copy holding its original values, from which Delete takes the key.
            rowPostcode = CType(DataSetUtil.CloneOriginalDataRow(rowPostcode), PostcodeDataSet.PostcodeRow)
        End If
    End Sub

    ''' <summary>
    ''' Rejects a row whose PostcodeGUID is Guid.Empty before any INSERT or UPDATE is sent; the
    ''' message names the column "Postcode GUID".
    ''' </summary>
    Private Sub CheckExtendedTablePostcode()
        ' CheckExtendedTable Postcode
        Dim EmptyGuid As System.Guid
        EmptyGuid = System.Guid.Empty
        If EmptyGuid.Equals(rowPostcode.PostcodeGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Postcode GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Called after an insert or update reports a foreign key error, and it ends in an exception
    ''' either way: StateRegionForeignKeyNotFoundException when no StateRegion row has the row's
    ''' StateID, otherwise the general ForeignKeyNotFoundException with the "refinterror" message.
    ''' </summary>
    Private Sub CheckIntegrityErrorsPostcode()
        Dim cmStateRegion As Deklarit.Data.ReadWriteCommand
        Dim PostcodeReader As System.Data.IDataReader
        'Check with table StateRegion
        cmStateRegion = connDefault.GetNewCommand("SELECT [StateID] FROM [StateRegion] WHERE [StateID] = ? ", False)
        If cmStateRegion.IDbCommand.Parameters.Count = 0 Then
            cmStateRegion.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StateID", System.Data.SqlDbType.Int))
        End If
        cmStateRegion.SetParameter(0, rowPostcode("StateID"))
        PostcodeReader = cmStateRegion.FetchData()
        If Not cmStateRegion.HasMoreRows Then
            ' The reader is closed before each throw so it is not left open on the shared
            ' connection.
            PostcodeReader.Close()
            Throw New StateRegionForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("StateRegion")))
        End If
        PostcodeReader.Close()
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Looks up the row with rowPostcode's PostcodeGUID, copies its columns into rowPostcode and
    ''' sets RcdFound117 to 1, or to 0 when no row matches.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim Result As System.Data.IDataReader
        Dim cmPostcode As Deklarit.Data.ReadWriteCommand
        cmPostcode = connDefault.GetNewCommand("SELECT [PostcodeGUID], [Suburb], [Postcode], [StateID] FROM [Postcode] WHERE [PostcodeGUID] = ? ", False)
        If cmPostcode.IDbCommand.Parameters.Count = 0 Then
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPostcode.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        Result = cmPostcode.FetchData()
        If cmPostcode.HasMoreRows Then
            RcdFound117 = 1
            rowPostcode("PostcodeGUID") = dsDefault.Db.GetGuidNE(Result, 0)
            rowPostcode("Suburb") = dsDefault.Db.GetString(Result, 1)
            rowPostcode("Postcode") = dsDefault.Db.GetString(Result, 2)
            rowPostcode("StateID") = dsDefault.Db.GetInt32(Result, 3)
            sMode117 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode117
        Else
            RcdFound117 = 0
        End If
        Result.Close()
    End Sub

    ''' <summary>
    ''' Order matters: the empty-key check and the PostcodeUpdating event run before the INSERT, and
    ''' the columns of rowPostcode are bound to parameters afterwards, so handler changes to the row
    ''' are written.
    ''' </summary>
    Private Sub InsertPostcode()
        Dim cmPostcode As Deklarit.Data.ReadWriteCommand
        Me.CheckExtendedTablePostcode()
        AfterConfirmPostcode()
        cmPostcode = connDefault.GetNewCommand("INSERT INTO [Postcode] ([PostcodeGUID], [Suburb], [Postcode], [StateID]) VALUES (?, ?, ?, ?)", False)
        ' Parameter order must match the '?' placeholders: GUID, Suburb (up to 50 characters),
        ' Postcode (up to 10), StateID.
        If cmPostcode.IDbCommand.Parameters.Count = 0 Then
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("Suburb", System.Data.SqlDbType.NVarChar, 50))
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("Postcode", System.Data.SqlDbType.NVarChar, 10))
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StateID", System.Data.SqlDbType.Int))
        End If
        ' The mask is only widened with Or, so flags already present on the command stay set.
        cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.DB_ERROR_NO_ROWS_AFFECTED_UPDATE
        cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.DB_ERROR_TOO_MANY_ROWS_AFFECTED_UPDATE
        cmPostcode.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        cmPostcode.SetParameter(1, rowPostcode("Suburb"))
        cmPostcode.SetParameter(2, rowPostcode("Postcode"))
        cmPostcode.SetParameter(3, rowPostcode("StateID"))
        cmPostcode.ExecuteStmt()
        ' A duplicate key becomes PostcodeDuplicateKeyException and a foreign key error goes to
        ' CheckIntegrityErrorsPostcode, which throws, so PostcodeUpdated is not raised for either
        ' failure.
        If cmPostcode.DupKey Then
            Throw New PostcodeDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        If cmPostcode.ForeignKeyError Then
            Me.CheckIntegrityErrorsPostcode()
        End If
        OnPostcodeUpdated(New PostcodeEventArgs(rowPostcode, System.Data.StatementType.Insert))
        Me.EndLevelPostcode()
    End Sub

    ''' <summary>
    ''' Same order as InsertPostcode; the key is bound last because its WHERE placeholder follows
    ''' the three SET placeholders.
    ''' </summary>
    Private Sub UpdatePostcode()
        Dim cmPostcode As Deklarit.Data.ReadWriteCommand
        CheckExtendedTablePostcode()
        AfterConfirmPostcode()
        cmPostcode = connDefault.GetNewCommand("UPDATE [Postcode] SET [Suburb]=?, [Postcode]=?, [StateID]=?  WHERE [PostcodeGUID] = ?", False)
        If cmPostcode.IDbCommand.Parameters.Count = 0 Then
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("Suburb", System.Data.SqlDbType.NVarChar, 50))
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("Postcode", System.Data.SqlDbType.NVarChar, 10))
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StateID", System.Data.SqlDbType.Int))
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.DB_ERROR_NO_ROWS_AFFECTED_UPDATE Or Deklarit.Data.ErrorMask.ForeignKey
        cmPostcode.SetParameter(0, rowPostcode("Suburb"))
        cmPostcode.SetParameter(1, rowPostcode("Postcode"))
        cmPostcode.SetParameter(2, rowPostcode("StateID"))
        cmPostcode.SetParameterGuid(3, rowPostcode("PostcodeGUID"))
        cmPostcode.ExecuteStmt()
        If cmPostcode.ForeignKeyError Then
            Me.CheckIntegrityErrorsPostcode()
        End If
        OnPostcodeUpdated(New PostcodeEventArgs(rowPostcode, System.Data.StatementType.Update))
        Me.EndLevelPostcode()
    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete so PostcodeUpdating handlers see a delete.
    ''' </summary>
    Private Sub Delete()
        Dim cmPostcode As Deklarit.Data.ReadWriteCommand
        Gx_mode = System.Data.StatementType.Delete
        AfterConfirmPostcode()
        cmPostcode = connDefault.GetNewCommand("DELETE FROM [Postcode]  WHERE [PostcodeGUID] = ?", False)
        If cmPostcode.IDbCommand.Parameters.Count = 0 Then
            cmPostcode.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPostcode.ErrorMask = cmPostcode.ErrorMask Or Deklarit.Data.ErrorMask.DB_ERROR_NO_ROWS_AFFECTED_UPDATE Or Deklarit.Data.ErrorMask.ForeignKey
        cmPostcode.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        cmPostcode.ExecuteStmt()
        ' A foreign key error here means another table still references this postcode;
        ' CheckDeleteErrorsPostcode reports which one by throwing.
        If cmPostcode.ForeignKeyError Then
            CheckDeleteErrorsPostcode()
        End If
        OnPostcodeUpdated(New PostcodeEventArgs(rowPostcode, System.Data.StatementType.Delete))
        ' Once the DELETE has run, the row is also marked deleted in the DataSet.
        rowPostcode.Delete()
        sMode117 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        Me.EndLevelPostcode()
        Gx_mode = sMode117
    End Sub

    ''' <summary>
    ''' Checks the referencing tables in a fixed order, Referrers, then Locations, then Address, and
    ''' throws the matching InvalidDeleteException for the first one holding a row that points at
    ''' this PostcodeGUID; when none does, it returns and Delete carries on.
    ''' </summary>
    Private Sub CheckDeleteErrorsPostcode()
        Dim cmReferrers As Deklarit.Data.ReadWriteCommand
        Dim PostcodeReader As System.Data.IDataReader
        Dim cmLocations As Deklarit.Data.ReadWriteCommand
        Dim LocationsReader As System.Data.IDataReader
        Dim cmAddress As Deklarit.Data.ReadWriteCommand
        Dim AddressReader As System.Data.IDataReader
        'Check with table Referrers
        cmReferrers = connDefault.GetNewCommand("SELECT [ReferrerGUID] FROM [Referrers] WHERE [ReferrerPostcodeGUID] = ? ", False)
        If cmReferrers.IDbCommand.Parameters.Count = 0 Then
            cmReferrers.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmReferrers.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        PostcodeReader = cmReferrers.FetchData()
        If cmReferrers.HasMoreRows Then
            PostcodeReader.Close()
            Throw New ReferrersInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referrers"))
        End If
        PostcodeReader.Close()
        'Check with table Location
        cmLocations = connDefault.GetNewCommand("SELECT [LocationID] FROM [Locations] WHERE [PostcodeGUID] = ? ", False)
        If cmLocations.IDbCommand.Parameters.Count = 0 Then
            cmLocations.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmLocations.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        LocationsReader = cmLocations.FetchData()
        If cmLocations.HasMoreRows Then
            LocationsReader.Close()
            Throw New LocationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Location"))
        End If
        LocationsReader.Close()
        'Check with table Address
        cmAddress = connDefault.GetNewCommand("SELECT [AddressGUID] FROM [Address] WHERE [PostcodeGUID] = ? ", False)
        If cmAddress.IDbCommand.Parameters.Count = 0 Then
            cmAddress.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAddress.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        AddressReader = cmAddress.FetchData()
        If cmAddress.HasMoreRows Then
            AddressReader.Close()
            Throw New AddressInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Address"))
        End If
        AddressReader.Close()
    End Sub

    Private Sub EndLevelPostcode()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' startRow and maxRows are not applied in SQL; paging is done by LoadDataPostcode reading
    ''' through the reader.
    ''' </summary>
    Private Sub ScanByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[PostcodeGUID] = ?"
        Dim strQuery As String
        strQuery = "SELECT " & m_SelectString117 & "  FROM [Postcode] TM1" & m_WhereString & "  ORDER BY TM1.[PostcodeGUID] "
        ' The command and reader go into the Select4 fields so ScanNextPostcode, SkipNextPostcode
        ' and ScanEndPostcode continue the same cursor.
        cmPostcodeSelect4 = connDefault.GetNewCommand(strQuery, False)
        If cmPostcodeSelect4.IDbCommand.Parameters.Count = 0 Then
            cmPostcodeSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPostcodeSelect4.SetParameterGuid(0, rowPostcode("PostcodeGUID"))
        PostcodeSelect4 = cmPostcodeSelect4.FetchData()
        ' RcdFound117 is cleared so ScanLoadPostcode decides it from HasMoreRows, which the code
        ' reads right after FetchData as a sign that a first row is positioned.
        RcdFound117 = 0
        ScanLoadPostcode()
    End Sub

    ''' <summary>
    ''' Same cursor setup as ScanByPostcodeGUID but filtered on StateID as an Int parameter; ORDER
    ''' BY PostcodeGUID keeps the pages in key order.
    ''' </summary>
    Private Sub ScanByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[StateID] = ?"
        Dim strQuery As String
        strQuery = "SELECT " & m_SelectString117 & "  FROM [Postcode] TM1" & m_WhereString & "  ORDER BY TM1.[PostcodeGUID] "
        cmPostcodeSelect4 = connDefault.GetNewCommand(strQuery, False)
        If cmPostcodeSelect4.IDbCommand.Parameters.Count = 0 Then
            cmPostcodeSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StateID", System.Data.SqlDbType.Int))
        End If
        cmPostcodeSelect4.SetParameter(0, rowPostcode("StateID"))
        PostcodeSelect4 = cmPostcodeSelect4.FetchData()
        RcdFound117 = 0
        ScanLoadPostcode()
    End Sub


    ''' <summary>
    ''' Unfiltered scan: m_WhereString is empty, so the query is the plain SELECT with ORDER BY and
    ''' no parameter is bound.
    ''' </summary>
    Private Sub ScanStartPostcode(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim strQuery As String
        strQuery = "SELECT " & m_SelectString117 & "  FROM [Postcode] TM1" & m_WhereString & "  ORDER BY TM1.[PostcodeGUID] "
        cmPostcodeSelect4 = connDefault.GetNewCommand(strQuery, False)
        PostcodeSelect4 = cmPostcodeSelect4.FetchData()
        RcdFound117 = 0
        ScanLoadPostcode()
    End Sub

    ''' <summary>
    ''' Advances the reader and copies the new current row, if any, into rowPostcode; RcdFound117
    ''' ends as 0 when the data runs out.
    ''' </summary>
    Private Sub ScanNextPostcode()
        cmPostcodeSelect4.HasMoreRows = PostcodeSelect4.Read()
        RcdFound117 = 0
        ScanLoadPostcode()
    End Sub

    ''' <summary>
    ''' Advances without copying columns; used to pass over the rows before startRow.
    ''' </summary>
    Private Sub SkipNextPostcode()
        cmPostcodeSelect4.HasMoreRows = PostcodeSelect4.Read()
        RcdFound117 = 0
        If cmPostcodeSelect4.HasMoreRows Then
            RcdFound117 = 1
        End If
    End Sub


    ''' <summary>
    ''' Copies reader columns 0 to 3 into rowPostcode by name, overwriting whatever it held,
    ''' including a key the caller set.
    ''' </summary>
    Private Sub ScanLoadPostcode()
        Gx_mode = System.Data.StatementType.Select
        If cmPostcodeSelect4.HasMoreRows Then
            RcdFound117 = 1
            rowPostcode("PostcodeGUID") = dsDefault.Db.GetGuidNE(PostcodeSelect4, 0)
            rowPostcode("Suburb") = dsDefault.Db.GetString(PostcodeSelect4, 1)
            rowPostcode("Postcode") = dsDefault.Db.GetString(PostcodeSelect4, 2)
            rowPostcode("StateID") = dsDefault.Db.GetInt32(PostcodeSelect4, 3)

        End If
    End Sub


    Private Sub ScanEndPostcode()
        PostcodeSelect4.Close()
    End Sub

    ''' <summary>
    ''' Raises PostcodeUpdating with the current row and Gx_mode. Handlers run synchronously inside
    ''' Update's transaction, so an exception thrown by one rolls back the whole batch.
    ''' </summary>
    Private Sub AfterConfirmPostcode()
        OnPostcodeUpdating(New PostcodeEventArgs(rowPostcode, Gx_mode))
    End Sub


    ''' <summary>
    ''' Each loaded row needs a new detached row object, because the previous one has already been
    ''' added to the table.
    ''' </summary>
    Private Sub CreateNewRowPostcode()
        rowPostcode = PostcodeSet.Postcode.NewPostcodeRow()
    End Sub

    ''' <summary>
    ''' The first target row is created before the scan because ScanStartPostcode copies the first
    ''' reader row into rowPostcode at once.
    ''' </summary>
    Private Sub LoadChildPostcode(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowPostcode()
        Dim preserve As Boolean = PostcodeSet.EnforceConstraints
        ' BeginLoadData suspends notifications, index upkeep and constraints while rows are added;
        ' EndLoadData turns them back on, and the saved EnforceConstraints value is then restored.
        PostcodeSet.Postcode.BeginLoadData()
        ScanStartPostcode(startRow, maxRows)
        LoadDataPostcode(startRow, maxRows)
        PostcodeSet.Postcode.EndLoadData()
        PostcodeSet.EnforceConstraints = preserve
    End Sub

    ''' <summary>
    ''' Trace with rows A, B, C, D, E, startRow 1 and maxRows 2: the scan already copied A; one skip
    ''' moves to B; ScanLoadPostcode copies B; the loop adds B, reads C, adds C, reads D into a new
    ''' row that is never added, and stops when loopCount reaches 2. A startRow past the end skips
    ''' to the end and loads nothing.
    ''' </summary>
    Private Sub LoadDataPostcode(ByVal startRow As Integer, ByVal maxRows As Integer)
        While (RcdFound117 <> 0) AndAlso (startRow > 0)
            Me.SkipNextPostcode()
            startRow -= 1
        End While
        Dim loopCount As Integer = 0
        If RcdFound117 <> 0 Then
            ScanLoadPostcode()
            While (RcdFound117 <> 0) AndAlso (loopCount <> maxRows)
                loopCount += 1
                LoadRowPostcode()
                CreateNewRowPostcode()
                ScanNextPostcode()
            End While
        End If
        ' When the loop ends because the data ran out, RcdFound117 is 0, so it is set back to 1 to
        ' report that rows were loaded; with nothing loaded it stays 0.
        If loopCount > 0 Then
            RcdFound117 = 1
        End If
        ' Reached on every normal path, including when nothing was found, so the reader is closed.
        ScanEndPostcode()
    End Sub


    ''' <summary>
    ''' Relies on the caller having put the key in rowPostcode; the scan binds it as the parameter,
    ''' and the same row receives the first result.
    ''' </summary>
    Private Sub LoadByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim preserve As Boolean = PostcodeSet.EnforceConstraints
        PostcodeSet.Postcode.BeginLoadData()
        ScanByPostcodeGUID(startRow, maxRows)
        LoadDataPostcode(startRow, maxRows)
        PostcodeSet.Postcode.EndLoadData()
        PostcodeSet.EnforceConstraints = preserve
    End Sub

    ''' <summary>
    ''' Relies on the caller having put StateID in rowPostcode, the same way LoadByPostcodeGUID
    ''' relies on the key.
    ''' </summary>
    Private Sub LoadByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim preserve As Boolean = PostcodeSet.EnforceConstraints
        PostcodeSet.Postcode.BeginLoadData()
        ScanByStateID(startRow, maxRows)
        LoadDataPostcode(startRow, maxRows)
        PostcodeSet.Postcode.EndLoadData()
        PostcodeSet.EnforceConstraints = preserve
    End Sub

    Private Sub AddRowPostcode()
        ' Adds the detached rowPostcode to the table; from here on, the row object belongs to the
        ' table.
        PostcodeSet.Postcode.AddPostcodeRow(rowPostcode)
    End Sub

    ''' <summary>
    ''' Raised after a row is updated by an Update() method.
    ''' </summary>
    Public Event PostcodeUpdated As PostcodeUpdateEventHandler

    ''' <summary>
    ''' Handlers receive the row and the statement that just ran; they run before Update commits, so
    ''' a throwing handler also causes a rollback.
    ''' </summary>
    Private Sub OnPostcodeUpdated(ByVal e As PostcodeEventArgs)
        If Not PostcodeUpdatedEvent Is Nothing Then
            RaiseEvent PostcodeUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised before a row is updated by an Update() method.
    ''' </summary>
    Public Event PostcodeUpdating As PostcodeUpdateEventHandler

    Private Sub OnPostcodeUpdating(ByVal e As PostcodeEventArgs)
        If Not PostcodeUpdatingEvent Is Nothing Then
            RaiseEvent PostcodeUpdating(Me, e)
        End If
    End Sub


    ''' <summary>
    ''' Disposes the per-operation DataStore; the public methods call it in Finally, and the next
    ''' public call builds a new store through InitializeMembers.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound117 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        Me.m__SuburbOriginal = New Object()
        Me.m__PostcodeOriginal = New Object()
        Me.m__StateIDOriginal = New Object()
        IsModified = 0
        m_WhereString = ""
        ' A transaction stored on the current thread under DeklaritTransaction.TransactionSlotName
        ' is used only when none was set explicitly; the DataStore is built with the same slot
        ' name.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Carries the affected row and statement type to PostcodeUpdating and PostcodeUpdated
    ''' handlers; Row can be reassigned, but the adapter keeps working on its own rowPostcode field.
    ''' </summary>
    Public Class PostcodeEventArgs
        Inherits System.EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As PostcodeDataSet.PostcodeRow

        Public Sub New(ByVal row As PostcodeDataSet.PostcodeRow, ByVal statementType As System.Data.StatementType)
            Me.m_dataRow = row
            Me.m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As PostcodeDataSet.PostcodeRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As PostcodeDataSet.PostcodeRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Thrown by Fill(dataSet, postcodeGUID) when no row has the requested key.
    ''' </summary>
    <Serializable()> Public Class PostcodeNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Serialization constructor, needed for the Serializable attribute to restore the
        ''' exception.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown when the StateID of an inserted or updated row has no matching StateRegion row.
    ''' </summary>
    <Serializable()> Public Class StateRegionForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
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
    ''' General foreign key failure, thrown when StateRegion does hold the StateID; inside this
    ''' adapter the unqualified name resolves to this nested class, not to its base.
    ''' </summary>
    <Serializable()> Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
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
    ''' Thrown when the INSERT reports a duplicate key.
    ''' </summary>
    <Serializable()> Public Class PostcodeDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException
        Public Sub New()
            MyBase.New()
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
    ''' Thrown by CheckDeleteErrorsPostcode when a Referrers row still references the postcode.
    ''' </summary>
    <Serializable()> Public Class ReferrersInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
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
    ''' Thrown by CheckDeleteErrorsPostcode when a Locations row still references the postcode.
    ''' </summary>
    <Serializable()> Public Class LocationsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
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
    ''' Thrown by CheckDeleteErrorsPostcode when an Address row still references the postcode.
    ''' </summary>
    <Serializable()> Public Class AddressInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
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
    ''' Signature shared by the PostcodeUpdating and PostcodeUpdated events.
    ''' </summary>
    Public Delegate Sub PostcodeUpdateEventHandler(ByVal sender As Object, ByVal e As PostcodeEventArgs)
End Class
End Namespace
