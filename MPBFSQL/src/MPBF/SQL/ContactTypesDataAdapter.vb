Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.VellaLix.MPBase
Imports System.Data.SqlClient
Imports System.Globalization

Namespace MPBF.SQL

''' <summary>
''' Reads, counts, pages and writes ContactTypes rows. Writes check for locked or changed rows
''' first, and deletes refuse types still referenced by Templates or Contacts.
''' </summary>
Public Class ContactTypesDataAdapter
    Implements System.Data.IDataAdapter, IContactTypesDataAdapter

    Private ContactTypesSet As ContactTypesDataSet

    Private daCurrentTransaction As System.Data.IDbTransaction
    Private rowContactTypes As ContactTypesDataSet.ContactTypesRow
    Private fillDataParameters() As System.Data.Common.DbParameter
    Private ReadOnly m_SelectString27 As String = "TM1.[ContactTypeID], TM1.[ContactType]"
    Public Event ContactTypesUpdated As ContactTypesUpdateEventHandler
    Public Event ContactTypesUpdating As ContactTypesUpdateEventHandler
    ''' <summary>
    ''' 1 when the last read produced a record and 0 when it did not.
    ''' </summary>
    Private RcdFound27 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private _Gxremove As Boolean
    Dim dsDefault As DataStore
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection

    Private cmContactTypesSelect1 As ReadWriteCommand
    Private ContactTypesSelect1 As IDataReader
    Private cmContactTypesSelect4 As ReadWriteCommand
    Private ContactTypesSelect4 As IDataReader
    Private Gx_mode As System.Data.StatementType
    Private sMode27 As System.Data.StatementType
    ''' <summary>
    ''' ContactType as first read, compared with the stored value before a write.
    ''' </summary>
    Private m__ContactTypeOriginal As Object
    '<summary>
    '  Constructor - Initializes certain member variables
    '</summary>
    Public Sub New()

    End Sub

    Private Sub InitializeMembers()
        ContactTypesSet = New ContactTypesDataSet()
        Initialize()
        ' Each call builds a new DataStore. Cleanup disposes it at the end of the call, so no
        ' connection is kept between public calls.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    '<summary>
    '  Gets or sets the <see cref="System.Data.SqlClient.SqlTransaction">SqlTransaction</see> 
    '  to be used with this ContactTypesDataAdapter
    '</summary>
    <Browsable(False)> _
    Public Property Transaction() As System.Data.IDbTransaction Implements IContactTypesDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    '<summary> 
    '  Gets or sets a value that determines how to load the 
    '  <see cref="System.Data.DataTable">DataTable</see> when the given 
    '  source column is missing from the table.  The method always returns System.Data.MissingMappingAction.Passthrough
    '</summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The setter ignores its value, and the getter always returns Passthrough.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    '<summary> 
    '  Gets or sets a value that determines how to add a table to the DataSet instance based on
    '  schema the source data has.  The method always returns System.Data.MissingSchemaAction.Ignore
    '</summary> 
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' The setter ignores its value, and the getter always returns Ignore.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    '<summary> 
    '  Gets the collection of tables to be used for the columns specified by the query
    '</summary> 
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on every call, so mappings added to it are not
            ' kept.
            TableMappings = New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    '<summary> 
    '  Returns an array holding the tables of the provided DataSet instance.
    '</summary> 
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    '<summary> 
    '  Extracts the ContactTypeID from the provided DataRecord instance
    '  and calls methods <see cref="Fill(ContactTypesDataSet, int)">Fill</see>()
    '</summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType((dataRecord("ContactTypeID")), Integer))

    End Function

    '<summary> 
    '  Extracts the ContactTypeID from the provided DataRow instance
    '  and calls methods <see cref="Fill(ContactTypesDataSet, int)">Fill</see>()
    '</summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType((dataRecord("ContactTypeID")), Integer))

    End Function

    '<summary> 
    '  Loads the record with the given ContactTypeID and throws
    '  <see cref="ContactTypesNotFoundException">ContactTypesNotFoundException</see> when it does not exist.
    ' <param name="dataSet">A DataSet instance of the type <see cref="ContactTypesDataSet">ContactTypesDataSet</see> or a typed subclass of it</param>
    ' <returns>The number of records returned by this method (always 0)</returns>
    '</summary> 
    Public Overridable Overloads Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal contactTypeID As Integer) As Integer Implements IContactTypesDataAdapter.Fill
        ' Unlike FillByContactTypeID, a missing key is an error here. The return value is 0
        ' whether or not the record is found.
        If Not FillByContactTypeID(dataSet, contactTypeID) Then
            Throw New ContactTypesNotFoundException(String.Format(CultureInfo.InvariantCulture _
            , resourceManager.GetString("inex"), resourceManagerTables.GetString("Contact Types")))
        End If
        Return 0

    End Function

    '<summary> 
    '  The main Fill method for this adapter.  This method will call either
    '  <see cref="Fill()">Fill()</see> or <see cref="FillByPrimaryKey">FillByPrimaryKey(System.Int32 ContactTypeID)</see> depending on how the provided DataSet is configured.
    ' <returns>The number of records returned by this method (always 0)</returns>
    '</summary> 
    Public Overridable Overloads Function Fill(ByVal dataSet As ContactTypesDataSet) As Integer Implements IContactTypesDataAdapter.Fill

        ' Once GetFillParameters has been called, Fill loads only the record whose key is in
        ' parameter 0. That parameter's Value must then hold an integer, or Integer.Parse
        ' throws; an unset Value loads every row.
        If not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else

            Try
                'Initializes common variables
                InitializeMembers()
                'Setup the connection to the database
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ContactTypesSet = dataSet
                'Specifies the uow location 
                'Specifies on which uow level a Load subroutine is to be generated
                'Loads data for the ContactTypes table (level 0)
                'Loads data for the Contact Types table (level 0)
                LoadChildContacttypes(0, -1)
                dataSet.AcceptChanges()
            Finally
                'Cleans up resources
                Cleanup()
            End Try
        End If


        Return 0

    End Function

    '<summary> 
    '  This method executes the select query associated with the 
    '  specified table and returns whether the record was found
    '</summary> 
    Public Overridable Overloads Function FillByContactTypeID(ByVal dataSet As ContactTypesDataSet, ByVal contactTypeID As Integer) As Boolean Implements IContactTypesDataAdapter.FillByContactTypeID
        'Initializes common variables
        InitializeMembers()
        'Setup the connection to the database
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactTypesSet = dataSet
            ' This fresh row only carries the key for the @ContactTypeID parameter in
            ' ScanByContactTypeID. When a record is found, the scan fills the row and adds it to the
            ' table.
            rowContactTypes = ContactTypesSet.ContactTypes.NewContactTypesRow()
            rowContactTypes.ContactTypeID = contactTypeID
            'Specifies on which uow level a Load subroutine is to be generated
            'Loads data for the ContactTypes table (level 0)
            'Loads data for the Contact Types table (level 0)
            LoadByContactTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            'Cleans up resources
            Cleanup()
        End Try
        ' RcdFound27 is 1 only when LoadDataContacttypes added at least one row.
        If RcdFound27 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '<summary> 
    ' The main Fill() method for this adapter.  This method will call either
    '  <see cref="Fill()">Fill()</see> or <see cref="FillByPrimaryKey">Fill(System.Int32 ContactTypeID)</see> depending on how the provided DataSet is configured.
    ' <param name="dataSet">A dataSet of the type <see cref="ContactTypesDataSet">ContactTypesDataSet</see> or a typed subclass of it</param>
    ' <returns>The number of records returned by this method (always 0)</returns>
    '</summary> 
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IContactTypesDataAdapter.Fill
        ' An untyped DataSet is filled through a temporary typed set and then merged. The caller's
        ' set gets the rows but not the typed row classes.
        ContactTypesSet = TryCast(dataSet, ContactTypesDataSet)
        If Not ContactTypesSet Is Nothing Then
            Return Fill(ContactTypesSet)
        Else
            ContactTypesSet = New ContactTypesDataSet()
            Fill(ContactTypesSet)
            dataSet.Merge(ContactTypesSet)
            Return 0
        End If
    End Function

    '<summary> 
    '  Equivalent to the Fill() method.  The difference is that only a page of records
    '  starting at startRow (0-based) and containing maxRows are loaded into the dataset.
    '</summary> 
    Public Overridable Overloads Function FillPage(ByVal dataSet As ContactTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactTypesDataAdapter.FillPage
        'Initializes common variables
        InitializeMembers()
        'Setup the connection to the database
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactTypesSet = dataSet
            'Specifies on which uow level a Load subroutine is to be generated
            'Loads data for the ContactTypes table (level 0)
            'Loads data for the Contact Types table (level 0)
            LoadChildContacttypes(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            'Cleans up resources
            Cleanup()
        End Try
        Return 0
    End Function

    '<summary> 
    '  This method executes the query specified by the SELECT statement associated
    '  with the <see cref="ContactTypesDataAdapter">ContactTypesDataAdapter</see>
    '  and returns the number of total records
    '  (and not the paging)
    '</summary>
    Public Overridable Function GetRecordCount() As Integer Implements IContactTypesDataAdapter.GetRecordCount
        Try
            'Initializes common variables
            InitializeMembers()
            recordCount = GetInternalRecordCount()
            Return recordCount
        Finally
            'Cleans up resources
            Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCount() As Integer
        'Setup the connection to the database
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        'Assigns properties to the command for the given single
        cmContactTypesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ContactTypes] WITH (NOLOCK) " _
        , False)
        ContactTypesSelect1 = cmContactTypesSelect1.FetchData()
        ' A NULL result is treated as zero records.
        If ContactTypesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ContactTypesSelect1.GetInt32(0)
        End If


        ContactTypesSelect1.Close()
        Return recordCount
    End Function

    '<summary> 
    '  This method generates and returns the system.Data.IDataParameter collection needed 
    '  by the select query associated with this <see cref="ContactTypesDataAdapter">ContactTypesDataAdapter</see> in a Fill command.
    '</summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            ' The parameter array is built once and cached. Later calls return the same array, and
            ' its presence changes what Fill(ContactTypesDataSet) loads.
            Dim dbf As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim param1 As System.Data.Common.DbParameter = dbf.CreateParameter()
            param1.ParameterName = "ContactTypeID"
            param1.DbType = System.Data.DbType.Int32
            Dim params As System.Data.Common.DbParameter() = {param1}
            fillDataParameters = params
        End If
        Return fillDataParameters
    End Function

    '<summary>
    '  Sends the updated rows in the dataset to the underlying database
    '  based on special rules that determine whether it is a row to be inserted,
    '  updated, or deleted.
    '  This method handles the updating of one ContactTypes table uow level.  
    '  <param name="dataSet">A DataSet instance of the type <see cref="ContactTypesDataSet">ContactTypesDataSet</see> or a typed subclass of it</param>
    '</summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IContactTypesDataAdapter.Update

        ' Do the update
        'Initializes common variables
        InitializeMembers()
        ContactTypesSet = TryCast(dataSet, ContactTypesDataSet)

        'Setup the connection to the database
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not ContactTypesSet Is Nothing Then
            'Specifies the uow location 
            Try
                ' All changed rows are written in one transaction. Any exception rolls back every
                ' row written so far and is rethrown.
                connDefault.BeginTransaction()
                Dim rowContactTypesEnumerator As System.Collections.IEnumerator = Nothing
                Try
                    'Specifies on which uow level a Update subroutine is to be generated
                    'Updates data for the ContactTypes table (level 0)
                    'Updates data for the Contact Types table (level 0)
                    Dim rowContactTypes_loopVariable As ContactTypesDataSet.ContactTypesRow
                    rowContactTypesEnumerator = ContactTypesSet.ContactTypes.GetEnumerator()
                    While rowContactTypesEnumerator.MoveNext()
                        rowContactTypes_loopVariable = CType(rowContactTypesEnumerator.Current, ContactTypesDataSet.ContactTypesRow)
                        rowContactTypes = rowContactTypes_loopVariable
                        ' Unchanged rows are skipped and cause no SQL.
                        If Helpers.IsRowChanged(rowContactTypes) Then
                            ReadRowContacttypes()
                            Select Case rowContactTypes.RowState
                                Case System.Data.DataRowState.Added
                                    InsertContacttypes()
                                Case Else
                                    ' Only rows whose RowState was Deleted reach this branch as
                                    ' removals. All other non-Added rows are updates.
                                    If _Gxremove Then
                                        'Force a delete
                                        Delete()
                                    Else
                                        UpdateContacttypes()
                                    End If
                            End Select
                        End If
                    End While
                Finally
                    If TypeOf rowContactTypesEnumerator Is System.IDisposable Then
                        TryCast(rowContactTypesEnumerator, System.IDisposable).Dispose()
                    End If
                End Try
                ' AcceptChanges runs after Commit. If Commit throws, the rollback runs and the
                ' dataset keeps its changes.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch ex As Exception
                connDefault.Rollback()
                Throw ex

            Finally
                'Cleans up resources
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0

    End Function

    Private Sub LoadRowContacttypes()
        AddRowContacttypes()
    End Sub

    Private Sub ReadRowContacttypes()

        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowContactTypes.RowState)
        If rowContactTypes.RowState <> System.Data.DataRowState.Added Then
            ' The original ContactType is kept for the optimistic concurrency check. For an Added
            ' row the current value is used, but inserts skip that check.
            m__ContactTypeOriginal = rowContactTypes("ContactType", System.Data.DataRowVersion.Original)
        Else
            m__ContactTypeOriginal = rowContactTypes("ContactType")
        End If

        ' A Deleted row cannot be read in its current version. A clone of the original values is
        ' used so the key and the old ContactType stay readable for the delete and its events.
        _Gxremove = rowContactTypes.RowState = System.Data.DataRowState.Deleted
        If _Gxremove Then
            rowContactTypes = CType(DataSetUtil.CloneOriginalDataRow(rowContactTypes), ContactTypesDataSet.ContactTypesRow)
        End If
    End Sub

    Private Sub GetByPrimaryKey()
        Dim cmContacttypesSelect2 As ReadWriteCommand

        'Assigns properties to the command for the given single
        cmContacttypesSelect2 = connDefault.GetCommand("SELECT [ContactTypeID], [ContactType] FROM [ContactTypes] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)

        ' Parameters are added only when the command has none, so a command that already carries
        ' them is not given duplicates.
        If cmContacttypesSelect2.IDbCommand.Parameters.Count = 0 Then
            cmContacttypesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
        End If
        cmContacttypesSelect2.SetParameter(0, rowContactTypes("ContactTypeID"))

        Dim ContacttypesSelect2 As IDataReader = cmContacttypesSelect2.FetchData()
        If cmContacttypesSelect2.HasMoreRows Then
            RcdFound27 = 1
            rowContactTypes("ContactTypeID") = dsDefault.Db.GetInt32(ContacttypesSelect2, 0)
            rowContactTypes("ContactType") = dsDefault.Db.GetString(ContacttypesSelect2, 1)
            sMode27 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode27
        Else
            RcdFound27 = 0
        End If

        ContacttypesSelect2.Close()
    End Sub


    Private Sub CheckOptimisticConcurrencyContacttypes()
        ' An insert has no existing row to compare against, so the check runs only for update and
        ' delete.
        If Gx_mode <> System.Data.StatementType.Insert Then
            Dim cmContacttypesSelect3 As ReadWriteCommand

            ' UPDLOCK holds an update lock on the row until the surrounding transaction ends.
            ' Other writers cannot change the row between this check and the write.
            cmContacttypesSelect3 = connDefault.GetCommand("SELECT [ContactTypeID], [ContactType] FROM [ContactTypes] WITH (UPDLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)

            If cmContacttypesSelect3.IDbCommand.Parameters.Count = 0 Then
                cmContacttypesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
            End If
            cmContacttypesSelect3.SetParameter(0, rowContactTypes("ContactTypeID"))

            Dim ContacttypesSelect3 As IDataReader = cmContacttypesSelect3.FetchData()
            If cmContacttypesSelect3.Locked Then
                ContacttypesSelect3.Close()
                Throw New ContactTypesDataLockedException(String.Format(CultureInfo.InvariantCulture _
                , resourceManager.GetString("lock"), resourceManagerTables.GetString("ContactTypes")))
            Else
                ' A missing row, or a ContactType that differs from the value originally read,
                ' means someone else deleted or changed the record. No write is made in that case.
                If Not cmContacttypesSelect3.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__ContactTypeOriginal, dsDefault.Db.GetString(ContacttypesSelect3, 1)) Then
                    ContacttypesSelect3.Close()
                    Throw New ContactTypesDataChangedException(String.Format(CultureInfo.InvariantCulture _
                    , resourceManager.GetString("waschg"), resourceManagerTables.GetString("ContactTypes")))
                End If
            End If

            ContacttypesSelect3.Close()
        End If
    End Sub

    Private Sub InsertContacttypes()
        CheckOptimisticConcurrencyContacttypes()
        ' The Updating event fires after the concurrency check and before the values are bound. A
        ' handler that changes Row.ContactType changes what is inserted.
        AfterConfirmContacttypes()
        Dim cmContacttypesInsert As ReadWriteCommand

        ' SCOPE_IDENTITY returns the identity created by this INSERT in the current scope, so
        ' identities from other sessions are never picked up.
        cmContacttypesInsert = connDefault.GetCommand("INSERT INTO [ContactTypes] ([ContactType]) VALUES (@ContactType); SELECT SCOPE_IDENTITY()", False)
        If cmContacttypesInsert.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is sized to 50 characters as an ANSI string.
            cmContacttypesInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactType", System.Data.DbType.AnsiString, 50))
        End If
        ' The flag is OR-ed in so the bits already set in the mask are kept.
        cmContacttypesInsert.ErrorMask = cmContacttypesInsert.ErrorMask Or Deklarit.Data.ErrorMask.ServerGenerated
        cmContacttypesInsert.SetParameter(0, rowContactTypes("ContactType"))

        Dim ContacttypesInsert As IDataReader = cmContacttypesInsert.FetchData()
        ' SCOPE_IDENTITY comes back as a numeric value, so it is read as Decimal and narrowed to
        ' Integer. The new key is written into the row before the Updated event fires.
        rowContactTypes.ContactTypeID = Convert.ToInt32(ContacttypesInsert.GetDecimal(0))

        ContacttypesInsert.Close()
        ' The Updated event fires after the insert, and the row then carries the identity assigned
        ' by the server.
        OnContactTypesUpdated(New ContactTypesEventArgs(rowContactTypes, System.Data.StatementType.Insert))

        EndLevelContacttypes()
    End Sub

    Private Sub UpdateContacttypes()
        CheckOptimisticConcurrencyContacttypes()
        ' As with insert, handlers of the Updating event see the row before its values are bound,
        ' so changes they make to ContactType are written.
        AfterConfirmContacttypes()
        Dim cmContacttypesUpdate As ReadWriteCommand

        cmContacttypesUpdate = connDefault.GetCommand("UPDATE [ContactTypes] SET [ContactType]=@ContactType  WHERE [ContactTypeID] = @ContactTypeID", False)

        If cmContacttypesUpdate.IDbCommand.Parameters.Count = 0 Then
            cmContacttypesUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactType", System.Data.DbType.AnsiString, 50))
            cmContacttypesUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
        End If
        cmContacttypesUpdate.SetParameter(0, rowContactTypes("ContactType"))
        cmContacttypesUpdate.SetParameter(1, rowContactTypes("ContactTypeID"))
        cmContacttypesUpdate.ExecuteStmt()

        ' The Updated event fires only after the UPDATE statement has run without an exception.
        OnContactTypesUpdated(New ContactTypesEventArgs(rowContactTypes, System.Data.StatementType.Update))

        EndLevelContacttypes()
    End Sub

    Private Sub Delete()
        ' Gx_mode is forced to Delete so the concurrency check runs and the Updating event reports
        ' a delete.
        Gx_mode = System.Data.StatementType.Delete
        CheckOptimisticConcurrencyContacttypes()
        AfterConfirmContacttypes()
        Dim cmContacttypesDelete As ReadWriteCommand

        cmContacttypesDelete = connDefault.GetCommand("DELETE FROM [ContactTypes]  WHERE [ContactTypeID] = @ContactTypeID", False)

        If cmContacttypesDelete.IDbCommand.Parameters.Count = 0 Then
            cmContacttypesDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
        End If

        ' The ForeignKey bit is added to the existing mask. A reference violation is then read
        ' from ForeignKeyError below.
        cmContacttypesDelete.ErrorMask = cmContacttypesDelete.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmContacttypesDelete.SetParameter(0, rowContactTypes("ContactTypeID"))
        cmContacttypesDelete.ExecuteStmt()
        If cmContacttypesDelete.ForeignKeyError Then
            ' This finds which table still references the type, checking Templates first and then
            ' Contacts, and throws the matching exception. If neither has a row, nothing is thrown
            ' here.
            CheckDeleteErrorsContacttypes()
        End If

        ' The Updated event fires before the row is marked deleted, so handlers can still read its
        ' values.
        OnContactTypesUpdated(New ContactTypesEventArgs(rowContactTypes, System.Data.StatementType.Delete))
        ' rowContactTypes is the clone made in ReadRowContacttypes, so this marks the clone. The
        ' dataset row is already Deleted, and AcceptChanges in Update removes it.
        rowContactTypes.Delete()
        ' Gx_mode is saved and restored around EndLevelContacttypes so the mode after the call
        ' matches the mode before it.
        sMode27 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete

        EndLevelContacttypes()
        Gx_mode = sMode27

    End Sub
    Private Sub CheckDeleteErrorsContacttypes()
        Dim cmContacttypesSelect4 As ReadWriteCommand
        Dim cmContacttypesSelect5 As ReadWriteCommand

        cmContacttypesSelect4 = connDefault.GetCommand("SELECT TOP 1 [TemplateID] FROM [Templates] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)

        If cmContacttypesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmContacttypesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
        End If
        cmContacttypesSelect4.SetParameter(0, rowContactTypes("ContactTypeID"))

        Dim ContacttypesSelect4 As IDataReader = cmContacttypesSelect4.FetchData()
        If cmContacttypesSelect4.HasMoreRows Then
            ContacttypesSelect4.Close()
            Throw New TemplatesInvalidDeleteException _
            (String.Format(resourceManager.GetString("del"), "Templates"))
        End If

        ContacttypesSelect4.Close()

        cmContacttypesSelect5 = connDefault.GetCommand("SELECT TOP 1 [ContactGUID] FROM [Contacts] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)

        If cmContacttypesSelect5.IDbCommand.Parameters.Count = 0 Then
            cmContacttypesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
        End If
        cmContacttypesSelect5.SetParameter(0, rowContactTypes("ContactTypeID"))

        Dim ContacttypesSelect5 As IDataReader = cmContacttypesSelect5.FetchData()
        If cmContacttypesSelect5.HasMoreRows Then
            ContacttypesSelect5.Close()
            Throw New ContactsInvalidDeleteException _
            (String.Format(resourceManager.GetString("del"), "Contacts"))
        End If

        ContacttypesSelect5.Close()
    End Sub

    Private Sub EndLevelContacttypes()
        IsModified = 0

    End Sub

    Private Sub ScanByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ContactTypeID] = @ContactTypeID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                ' The first page needs no row numbering, so TOP maxRows is enough. maxRows 0 gives
                ' TOP 0, which returns no rows.
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString27 & "  FROM [ContactTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ContactTypeID]"
            Else
                ' Pages after the first use ROW_NUMBER ordered by ContactTypeID, and DK_PAGENUM is
                ' 1-based. For example, startRow 20 and maxRows 10 give BETWEEN 21 AND 30, which
                ' are the 21st to 30th rows. With maxRows 0 the range is empty.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString27 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactTypeID] ) AS DK_PAGENUM   FROM [ContactTypes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            ' A negative maxRows means no limit. Fill passes -1 to load every row.
            scmdbuf = "SELECT " & m_SelectString27 & " FROM [ContactTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ContactTypeID] "
        End If

        cmContactTypesSelect4 = connDefault.GetCommand(scmdbuf, False)


        If cmContactTypesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmContactTypesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))
        End If
        cmContactTypesSelect4.SetParameter(0, rowContactTypes("ContactTypeID"))
        ContactTypesSelect4 = cmContactTypesSelect4.FetchData()
        RcdFound27 = 0
        ScanLoadContacttypes()
        LoadDataContacttypes(maxRows)

    End Sub

    Private Sub ScanStartContacttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString27 & "  FROM [ContactTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ContactTypeID]"
            Else
                ' Same paging as in ScanByContactTypeID, without a filter. startRow 20 and maxRows
                ' 10 read rows 21 to 30 by ContactTypeID order.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString27 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactTypeID] ) AS DK_PAGENUM   FROM [ContactTypes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString27 & " FROM [ContactTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ContactTypeID] "
        End If

        cmContactTypesSelect4 = connDefault.GetCommand(scmdbuf, False)
        ContactTypesSelect4 = cmContactTypesSelect4.FetchData()
        RcdFound27 = 0
        ScanLoadContacttypes()
        LoadDataContacttypes(maxRows)
    End Sub

    Private Sub ScanNextContacttypes()

        ' HasMoreRows follows Read, so ScanLoadContacttypes copies values only while the reader
        ' still has a row.
        cmContactTypesSelect4.HasMoreRows = ContactTypesSelect4.Read()
        RcdFound27 = 0
        ScanLoadContacttypes()

    End Sub

    ''' <summary>
    ''' Each loaded row is marked Select mode while values are copied from the reader.
    ''' </summary>
    Private Sub ScanLoadContacttypes()
        Gx_mode = System.Data.StatementType.Select
        If cmContactTypesSelect4.HasMoreRows Then
            RcdFound27 = 1
            rowContactTypes("ContactTypeID") = dsDefault.Db.GetInt32(ContactTypesSelect4, 0)
            rowContactTypes("ContactType") = dsDefault.Db.GetString(ContactTypesSelect4, 1)
        End If
    End Sub

    Private Sub ScanEndContacttypes()

        ContactTypesSelect4.Close()

    End Sub

    Private Sub AfterConfirmContacttypes()
        ' Fires once per written row, after the concurrency check and before the SQL statement,
        ' with the mode of the pending change.
        OnContactTypesUpdating(New ContactTypesEventArgs(rowContactTypes, Gx_mode))

    End Sub

    Private Sub CreateNewRowContacttypes()
        rowContactTypes = ContactTypesSet.ContactTypes.NewContactTypesRow()
    End Sub

    Private Sub LoadChildContacttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowContacttypes()
        ' EnforceConstraints is saved and restored around the load. BeginLoadData suspends
        ' constraints and notifications, and EndLoadData checks them again and can throw if loaded
        ' rows break a constraint.
        Dim constraints As Boolean = Me.ContactTypesSet.EnforceConstraints
        Me.ContactTypesSet.ContactTypes.BeginLoadData()
        ScanStartContacttypes(startRow, maxRows)
        Me.ContactTypesSet.ContactTypes.EndLoadData()
        ContactTypesSet.EnforceConstraints = constraints
    End Sub

    Private Sub LoadDataContacttypes(ByVal maxRows As Integer)
        Dim currentRow As Integer = 0

        ' The current reader row is copied into rowContactTypes again before the loop adds it.
        If RcdFound27 <> 0 Then
            ScanLoadContacttypes()

            ' maxRows caps the rows added as well as the SQL limit. A negative maxRows never
            ' equals currentRow, so the loop runs until the reader is exhausted.
            While RcdFound27 <> 0 AndAlso currentRow <> maxRows

                currentRow += 1
                ' The row is added to the table before a fresh one is created, so every loaded
                ' record is a separate row object. The row left over after the last read is never
                ' added.
                LoadRowContacttypes()
                CreateNewRowContacttypes()

                ScanNextContacttypes()
            End While
        End If

        ' The last ScanNextContacttypes leaves RcdFound27 at 0 when the reader ends. It is set
        ' back to 1 here so that FillByContactTypeID reports a found record.
        If currentRow > 0 Then
            RcdFound27 = 1
        End If

        ScanEndContacttypes()
        ' rowContactTypes is pointed at the last added row rather than the detached spare row
        ' created inside the loop.
        If ContactTypesSet.ContactTypes.Count > 0 Then
            rowContactTypes = Me.ContactTypesSet.ContactTypes.Item(Me.ContactTypesSet.ContactTypes.Count - 1)
        End If

    End Sub

    Private Sub LoadByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Same constraint handling as LoadChildContacttypes, used for the single-key load.
        Dim constraints As Boolean = Me.ContactTypesSet.EnforceConstraints
        Me.ContactTypesSet.ContactTypes.BeginLoadData()
        ScanByContactTypeID(startRow, maxRows)
        Me.ContactTypesSet.ContactTypes.EndLoadData()
        ContactTypesSet.EnforceConstraints = constraints
        If ContactTypesSet.ContactTypes.Count > 0 Then
            rowContactTypes = Me.ContactTypesSet.ContactTypes.Item(Me.ContactTypesSet.ContactTypes.Count - 1)
        End If

    End Sub

    Private Sub AddRowContacttypes()
        ContactTypesSet.ContactTypes.AddContactTypesRow(rowContactTypes)
    End Sub

    Private Sub OnContactTypesUpdated(ByVal e As ContactTypesEventArgs)
        RaiseEvent ContactTypesUpdated(Me, e)
    End Sub

    Private Sub OnContactTypesUpdating(ByVal e As ContactTypesEventArgs)
        RaiseEvent ContactTypesUpdating(Me, e)
    End Sub

    '<summary> 
    '  Cleans up the underlying sqlConnection used by this <see cref="ContactTypesDataAdapter">ContactTypesDataAdapter</see>
    '</summary>
    Protected Sub Cleanup()
        ' After this call the DataStore can no longer be used. The next public call recreates it
        ' through InitializeMembers.
        dsDefault.Dispose()

    End Sub

    '<summary>
    '  Initializes member variables
    '</summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound27 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__ContactTypeOriginal = New Object
        IsModified = 0
        m_WhereString = ""

        ' When no transaction was set, the one stored in the named thread slot is used, so the
        ' adapter joins a transaction opened elsewhere on the same thread.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub

    ''' <summary>
    ''' Carries the row being written and the kind of statement applied to it.
    ''' </summary>
    Public Class ContactTypesEventArgs
        Inherits System.EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ContactTypesDataSet.ContactTypesRow

        Public Sub New(ByVal row As ContactTypesDataSet.ContactTypesRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As ContactTypesDataSet.ContactTypesRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ContactTypesDataSet.ContactTypesRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Raised by Fill when no record has the requested ContactTypeID.
    ''' </summary>
    <System.Serializable()> _
    Public Class ContactTypesNotFoundException
        Inherits Deklarit.DataNotFoundException

        Public Sub New()
            MyBase.New()

        End Sub
        Public Sub New(ByVal message As System.String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As System.String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when the row to be updated or deleted is locked by another transaction.
    ''' </summary>
    <System.Serializable()> _
    Public Class ContactTypesDataLockedException
        Inherits Deklarit.DataLockedException
        Public Sub New()
            MyBase.New()

        End Sub
        Public Sub New(ByVal message As System.String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As System.String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Raised when the row was deleted or its ContactType changed after it was read.
    ''' </summary>
    <System.Serializable()> _
    Public Class ContactTypesDataChangedException
        Inherits Deklarit.DataChangedException
        Public Sub New()
            MyBase.New()

        End Sub
        Public Sub New(ByVal message As System.String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As System.String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when a delete is refused because a template still uses the contact type.
    ''' </summary>
    <System.Serializable()> _
    Public Class TemplatesInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As System.String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As System.String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when a delete is refused because a contact still uses the contact type.
    ''' </summary>
    <System.Serializable()> _
    Public Class ContactsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As System.String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As System.String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    Public Delegate Sub ContactTypesUpdateEventHandler(ByVal sender As Object, ByVal e As ContactTypesEventArgs)
End Class

End Namespace
