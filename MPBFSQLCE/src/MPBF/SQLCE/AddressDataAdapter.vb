' Loads rows of the Address table from a SQL Server Compact database into a typed AddressDataSet
' and writes changed rows back. Rows can be filtered by address, postcode, address type or client
' GUID, and paged. The loading, counting and update methods call InitializeMembers to reset shared
' state and build a fresh DataStore, work through the connection they obtain from it, and call
' Cleanup to dispose it. Reads go through a Scan method that runs a SELECT into the shared reader
' AddressSelect6, and LoadDataAddress then walks that reader, copying each record into the shared
' rowAddress and appending it. Update walks the changed rows inside one transaction and sends each
' to an insert, update or delete command, raising AddressUpdating before and AddressUpdated after
' each statement.
Option Explicit On 

Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Data
Imports System.Data.SqlServerCe

Imports vellaLix.MPBF.SQLCE.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.DeklaritTransaction

Namespace MPBF.SQLCE
''' <summary>
''' Implements both the standard IDataAdapter contract and the typed IAddressDataAdapter. Calls keep
''' their state in instance fields such as rowAddress, the scan reader and the store, so two
''' overlapping calls on one instance would overwrite each other's state.
''' </summary>
Public Class AddressDataAdapter
    Implements IDataAdapter, IAddressDataAdapter
#Region " Class Members "
    ''' <summary>
    ''' The data set being filled or saved; InitializeMembers replaces it with a new empty set and
    ''' each public method then points it at the caller's set.
    ''' </summary>
    Private AddressSet As AddressDataSet
    ''' <summary>
    ''' Transaction used when obtaining the connection; if it is still Nothing when Initialize runs,
    ''' it is taken from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Current working row: a carrier for the filter value before a scan, the target each read
    ''' record is copied into, and the row being saved during Update.
    ''' </summary>
    Private rowAddress As AddressDataSet.AddressRow
    ''' <summary>
    ''' Parameter array created lazily by GetFillParameters; once its first Value is set, the
    ''' parameterless typed Fill loads just that address.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter

    ''' <summary>
    ''' Must run before any database work: it swaps in a fresh empty data set, resets counters and
    ''' captured values through Initialize, and builds a new DataStore from the configured
    ''' connection string and the thread slot name; Cleanup later disposes that store.
    ''' </summary>
    Private Sub InitializeMembers()
        AddressSet = New AddressDataSet
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Setting this before a call keeps Initialize from replacing it with the transaction stored in
    ''' the thread slot.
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
    ''' Always reports Passthrough; assigned values are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assigned values are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each access, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

#End Region

#Region " Fill Functions "

    ''' <summary>
    ''' Makes no database call and ignores schemaType: it copies the data set's current tables into
    ''' an array sized to Tables.Count, so an empty data set yields an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim values() As DataTable
        ReDim values(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(values, 0)
        Return values
    End Function

    ''' <summary>
    ''' Reads the AddressGUID column of the record and loads that single address; a missing column
    ''' or a DBNull value fails before any query runs.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As AddressDataSet, _
                                ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("AddressGUID"), Guid))
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As AddressDataSet, _
                                ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("AddressGUID"), Guid))
    End Function

    ''' <summary>
    ''' Delegates to FillByAddressGUID and turns a missing row into AddressNotFoundException, whose
    ''' message formats the "inex" resource with the table's display name; on success it returns 0
    ''' rather than a row count.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As AddressDataSet, _
                                ByVal addressGUID As Guid) As Integer Implements IAddressDataAdapter.Fill
        If Me.FillByAddressGUID(dataSet, addressGUID) = False Then
            Throw New AddressNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Address")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' With a fill parameter whose Value is set, loads that one address by parsing the text of
    ''' Value as a Guid; otherwise loads every Address row with no paging (start 0, max -1).
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As AddressDataSet) As Integer Implements IAddressDataAdapter.Fill

        ' fillDataParameters exists only after GetFillParameters has been called.
        If Me.fillDataParameters IsNot Nothing AndAlso Me.fillDataParameters(0).Value IsNot Nothing Then
            Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                AddressSet = dataSet
                ' A maxRows of -1 never equals the loaded count in LoadDataAddress, so no page
                ' limit applies.
                LoadChildAddress(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not treat
                ' them as inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

        End If


        Return 0
    End Function

    ''' <summary>
    ''' Returns whether the row exists: LoadDataAddress leaves RcdFound3 nonzero when at least one
    ''' row was loaded.
    ''' </summary>
    Public Overloads Overridable Function FillByAddressGUID(ByVal dataSet As AddressDataSet, ByVal addressGUID As Guid) As Boolean Implements IAddressDataAdapter.FillByAddressGUID
        Dim hasRows as Boolean

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            ' The new row is not yet part of the table; it first carries the key value that
            ' ScanByAddressGUID binds as its parameter, and it is added only if a record is read
            ' into it.
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.AddressGUID = addressGUID
            LoadByAddressGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound3 is a plain field, so it still holds the load result after Cleanup has run in
        ' the finally block.
        If RcdFound3 = 0 Then
            hasRows = False
        Else
            hasRows = True
        End If

        Return hasRows

    End Function

    ''' <summary>
    ''' Loads every address for the postcode and returns 0, not the number of rows.
    ''' </summary>
    Public Overloads Overridable Function FillByPostcodeGUID(ByVal dataSet As AddressDataSet, ByVal postcodeGUID As Guid) As Integer Implements IAddressDataAdapter.FillByPostcodeGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.PostcodeGUID = postcodeGUID
            LoadByPostcodeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Paged variant: skips startRow matching rows in AddressGUID order and loads at most maxRows;
    ''' for example, startRow 20 and maxRows 10 loads the 21st to 30th matching addresses.
    ''' </summary>
    Public Overloads Overridable Function FillPageByPostcodeGUID(ByVal dataSet As AddressDataSet, ByVal postcodeGUID As Guid, _
                                ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPageByPostcodeGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.PostcodeGUID = postcodeGUID
            LoadByPostcodeGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts matching rows with a COUNT query without touching any data set; Cleanup runs even if
    ''' the query fails.
    ''' </summary>
    Public Overloads Overridable Function GetRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer Implements IAddressDataAdapter.GetRecordCountByPostcodeGUID


        Try
            InitializeMembers()
            GetRecordCountByPostcodeGUID = GetInternalRecordCountByPostcodeGUID(postcodeGUID)
        Finally
            Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' Relies on InitializeMembers having created dsDefault; the count is also left in the
    ''' recordCount field.
    ''' </summary>
    Private Overloads Function GetInternalRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAddressSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Address] WHERE [PostcodeGUID] = ? ", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' its parameter is not given a second one.
        If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect1.SetParameterGuid(0, postcodeGUID)
        AddressSelect1 = cmAddressSelect1.FetchData()
        ' The DBNull guard maps a null result to 0.
        If AddressSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AddressSelect1.GetInt32(0)
        End If
        AddressSelect1.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Loads every address of the given address type and returns 0.
    ''' </summary>
    Public Overloads Overridable Function FillByAddressTypeGUID(ByVal dataSet As AddressDataSet, ByVal addressTypeGUID As Guid) As Integer Implements IAddressDataAdapter.FillByAddressTypeGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.AddressTypeGUID = addressTypeGUID
            LoadByAddressTypeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Paged load by address type, using the same skip-then-take rule as the postcode page.
    ''' </summary>
    Public Overloads Overridable Function FillPageByAddressTypeGUID(ByVal dataSet As AddressDataSet, ByVal addressTypeGUID As Guid, _
                                ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPageByAddressTypeGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.AddressTypeGUID = addressTypeGUID
            LoadByAddressTypeGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts addresses of one type through a COUNT query and disposes the store afterwards.
    ''' </summary>
    Public Overloads Overridable Function GetRecordCountByAddressTypeGUID(ByVal addressTypeGUID As Guid) As Integer Implements IAddressDataAdapter.GetRecordCountByAddressTypeGUID


        Try
            InitializeMembers()
            GetRecordCountByAddressTypeGUID = GetInternalRecordCountByAddressTypeGUID(addressTypeGUID)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByAddressTypeGUID(ByVal addressTypeGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAddressSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Address] WHERE [AddressTypeGUID] = ? ", False)
        If cmAddressSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect2.SetParameter(0, addressTypeGUID)
        AddressSelect2 = cmAddressSelect2.FetchData()
        If AddressSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AddressSelect2.GetInt32(0)
        End If
        AddressSelect2.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Loads all addresses belonging to the client and returns 0.
    ''' </summary>
    Public Overloads Overridable Function FillByClientGUID(ByVal dataSet As AddressDataSet, ByVal clientGUID As Guid) As Integer Implements IAddressDataAdapter.FillByClientGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.ClientGUID = clientGUID
            LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Paged load by client: startRow rows are skipped and up to maxRows are kept.
    ''' </summary>
    Public Overloads Overridable Function FillPageByClientGUID(ByVal dataSet As AddressDataSet, ByVal clientGUID As Guid, _
                                ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPageByClientGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            rowAddress = AddressSet.Address.NewAddressRow()
            rowAddress.ClientGUID = clientGUID
            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts the client's addresses through a COUNT query.
    ''' </summary>
    Public Overloads Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IAddressDataAdapter.GetRecordCountByClientGUID


        Try
            InitializeMembers()
            GetRecordCountByClientGUID = GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAddressSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Address] WHERE [ClientGUID] = ? ", False)
        If cmAddressSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect3.SetParameterGuid(0, clientGUID)
        AddressSelect3 = cmAddressSelect3.FetchData()
        If AddressSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AddressSelect3.GetInt32(0)
        End If
        AddressSelect3.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Untyped IDataAdapter entry point. A typed set is filled directly; any other DataSet receives
    ''' the rows through a temporary AddressDataSet that is merged in, so Merge adds the Address
    ''' table to it if that table is missing.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IAddressDataAdapter.Fill

        AddressSet = TryCast(dataSet, AddressDataSet)
        If AddressSet IsNot Nothing Then
            Return Fill(AddressSet)
        Else
            AddressSet = New AddressDataSet
            Fill(AddressSet)
            dataSet.Merge(AddressSet)
            Return 0
        End If

    End Function


    ''' <summary>
    ''' Loads a page of the whole table in AddressGUID order; a maxRows of -1 removes the limit, and
    ''' a startRow beyond the row count adds nothing.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As AddressDataSet, _
                                ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPage

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            AddressSet = dataSet
            LoadChildAddress(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts every Address row.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IAddressDataAdapter.GetRecordCount

        Try
            InitializeMembers()
            GetRecordCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

    End Function


    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmAddressSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Address] ", False)
        AddressSelect4 = cmAddressSelect4.FetchData()
        If AddressSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = AddressSelect4.GetInt32(0)
        End If
        AddressSelect4.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Creates the single AddressGUID parameter on the first call and returns the same array
    ''' afterwards, so a caller can set its Value before calling Fill.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters

        If (Me.fillDataParameters Is Nothing) Then
            Me.fillDataParameters = New SqlCeParameter() {New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier)}
        End If
        Return Me.fillDataParameters

    End Function

#End Region

#Region " Update Function "

    ''' <summary>
    ''' Saves pending changes of the Address table in one transaction: added rows are inserted,
    ''' deleted rows deleted and other changed rows updated. Any failure rolls back every statement
    ''' and rethrows, and AcceptChanges is then not called.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As system.Data.DataSet) As Integer Implements IDataAdapter.Update, IAddressDataAdapter.Update

        ' InitializeMembers must run before the cast, because it resets AddressSet to an empty
        ' set.
        InitializeMembers()

        AddressSet = TryCast(dataSet, AddressDataSet)

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If AddressSet IsNot Nothing Then
            Try
                connDefault.BeginTransaction()

                ' The loop variable is the rowAddress field itself, so the insert, update and
                ' delete helpers read the current row without a parameter.
                For Each rowAddress In AddressSet.Address
                    ' Rows the helper does not report as changed are skipped entirely and raise no
                    ' events.
                    If Helpers.IsRowChanged(rowAddress) Then
                        ReadRowAddress()
                        If rowAddress.RowState = DataRowState.Added Then
                            InsertAddress()
                        Else
                            ' _Gxremove, set by ReadRowAddress, tells a deleted row apart from a
                            ' modified one.
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateAddress()
                            End If
                        End If
                    End If
                Next

                ' Commit happens only after every changed row has succeeded, and AcceptChanges
                ' follows so the committed rows become Unchanged.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch ex As Exception
                ' Rolls back all statements of this Update, then the exception propagates to the
                ' caller.
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            ' A data set that is not an AddressDataSet is not saved: the store is disposed and an
            ' ArgumentException is raised with the "nulldset" resource text.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0

    End Function

#End Region

#Region " Table Level Load, Save, Delete"

    ''' <summary>
    ''' Appends the current rowAddress to the Address table.
    ''' </summary>
    Private Sub LoadRowAddress()
        AddRowAddress()
    End Sub

    ''' <summary>
    ''' Prepares the current row for saving: it sets Gx_mode from the RowState, records the original
    ''' column values (current values for an added row, which has no original version) and flags
    ''' deletion in _Gxremove.
    ''' </summary>
    Private Sub ReadRowAddress()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAddress.RowState)

        If rowAddress.RowState <> DataRowState.Added Then
            ' Original versions are read explicitly because the current values of a deleted row
            ' cannot be accessed.
            m__AddressLine1Original = CObj(rowAddress("AddressLine1", DataRowVersion.Original))
            m__AddressLine2Original = CObj(rowAddress("AddressLine2", DataRowVersion.Original))
            m__ClientGUIDOriginal = CObj(rowAddress("ClientGUID", DataRowVersion.Original))
            m__AddressTypeGUIDOriginal = CObj(rowAddress("AddressTypeGUID", DataRowVersion.Original))
            m__PostcodeGUIDOriginal = CObj(rowAddress("PostcodeGUID", DataRowVersion.Original))
        Else
            m__AddressLine1Original = CObj(rowAddress("AddressLine1"))
            m__AddressLine2Original = CObj(rowAddress("AddressLine2"))
            m__ClientGUIDOriginal = CObj(rowAddress("ClientGUID"))
            m__AddressTypeGUIDOriginal = CObj(rowAddress("AddressTypeGUID"))
            m__PostcodeGUIDOriginal = CObj(rowAddress("PostcodeGUID"))
        End If

        _Gxremove = (rowAddress.RowState = DataRowState.Deleted)
        If _Gxremove Then
            ' A deleted row's current version cannot be read, so the rest of the save works on a
            ' copy built from its original values.
            rowAddress = CType(DataSetUtil.CloneOriginalDataRow(rowAddress), AddressDataSet.AddressRow)
        End If

    End Sub

#End Region

#Region " Extended Table Functions "

    ''' <summary>
    ''' Rejects an empty AddressGUID or PostcodeGUID before an insert or update; ClientGUID and
    ''' AddressTypeGUID are not checked here.
    ''' </summary>
    Private Sub CheckExtendedTableAddress()
        If System.Guid.Empty.Equals(rowAddress.AddressGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Address GUID"))
        End If
        If System.Guid.Empty.Equals(rowAddress.PostcodeGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Postcode GUID"))
        End If

    End Sub


#End Region

#Region " Database Integrity Functions "

    ''' <summary>
    ''' Runs after a statement reports a foreign key error, to identify the missing parent. Client
    ''' is checked only when ClientGUID is neither null nor empty; Postcode and AddressType are
    ''' always checked. The first missing parent raises its own exception, and when every parent is
    ''' found the general ForeignKeyNotFoundException is raised.
    ''' </summary>
    Private Sub CheckIntegrityErrorsAddress()
        ' These locals hide the fields of the same names, so the shared count commands and readers
        ' are not disturbed; here AddressSelect2 holds a command and AddressSelect3 its reader.
        Dim AddressSelect1 As IDataReader
        Dim cmAddressSelect1 As ReadWriteCommand
        Dim AddressSelect2 As ReadWriteCommand
        Dim AddressSelect3 As IDataReader

        If Not rowAddress.IsClientGUIDNull Then
            If Not System.Guid.Empty.Equals(rowAddress.ClientGUID) Then
                cmAddressSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
                If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
                    cmAddressSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                End If
                cmAddressSelect1.SetParameterGuid(0, rowAddress("ClientGUID"))
                AddressSelect1 = cmAddressSelect1.FetchData()
                If Not cmAddressSelect1.HasMoreRows Then
                    If Not rowAddress.ClientGUID.Equals(Guid.Empty) Then
                        ' Each reader is closed before its exception is thrown, so no reader stays
                        ' open on the connection.
                        AddressSelect1.Close()
                        Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
                    End If
                End If
                AddressSelect1.Close()
            End If
        End If

        AddressSelect2 = connDefault.GetNewCommand("SELECT [PostcodeGUID] FROM [Postcode] WHERE [PostcodeGUID] = ? ", False)
        If AddressSelect2.IDbCommand.Parameters.Count = 0 Then
            AddressSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
        End If
        AddressSelect2.SetParameterGuid(0, rowAddress("PostcodeGUID"))
        AddressSelect3 = AddressSelect2.FetchData()
        If Not AddressSelect2.HasMoreRows Then
            AddressSelect3.Close()
            Throw New PostcodeForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Postcode")))
        End If
        AddressSelect3.Close()

        Dim cmAddressSelect2 As ReadWriteCommand
        Dim AddressSelect As IDataReader
        cmAddressSelect2 = connDefault.GetNewCommand("SELECT [AddressTypeGUID] FROM [AddressType] WHERE [AddressTypeGUID] = ? ", False)
        If cmAddressSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect2.SetParameter(0, rowAddress("AddressTypeGUID"))
        AddressSelect = cmAddressSelect2.FetchData()
        If Not cmAddressSelect2.HasMoreRows Then
            AddressSelect.Close()
            Throw New AddressTypeForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Address Type")))
        End If
        AddressSelect.Close()

        ' Reached only when every checked parent row was found.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

#End Region

#Region " Database Functions "

    ''' <summary>
    ''' Reads one address by the AddressGUID of rowAddress into rowAddress itself, setting RcdFound3
    ''' to 1 when it is found and to 0 otherwise.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim AddressSelect1 As IDataReader
        Dim cmAddressSelect1 As ReadWriteCommand

        cmAddressSelect1 = connDefault.GetNewCommand("SELECT [AddressGUID], [AddressLine1], [AddressLine2], [ClientGUID], [AddressTypeGUID], [PostcodeGUID] FROM [Address] WHERE [AddressGUID] = ? ", False)
        If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect1.SetParameterGuid(0, rowAddress("AddressGUID"))
        AddressSelect1 = cmAddressSelect1.FetchData()
        If cmAddressSelect1.HasMoreRows Then
            RcdFound3 = 1
            rowAddress("AddressGUID") = dsDefault.Db.GetGuidNE(AddressSelect1, 0)
            rowAddress("AddressLine1") = dsDefault.Db.GetString(AddressSelect1, 1)
            rowAddress("AddressLine2") = dsDefault.Db.GetString(AddressSelect1, 2)
            rowAddress("ClientGUID") = dsDefault.Db.GetGuidNE(AddressSelect1, 3)
            rowAddress("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressSelect1, 4)
            rowAddress("PostcodeGUID") = dsDefault.Db.GetGuidNE(AddressSelect1, 5)
            sMode3 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode3
        Else
            RcdFound3 = 0
        End If
        AddressSelect1.Close()

    End Sub


    ''' <summary>
    ''' Order matters: empty keys are rejected and AddressUpdating is raised before any SQL runs, so
    ''' a handler sees the row while nothing has been written yet.
    ''' </summary>
    Private Sub InsertAddress()

        CheckExtendedTableAddress()
        AfterConfirmAddress()
        Dim cmAddress As ReadWriteCommand

        cmAddress = connDefault.GetNewCommand("INSERT INTO [Address] ([AddressGUID], [AddressLine1], [AddressLine2], [ClientGUID], [AddressTypeGUID], [PostcodeGUID]) VALUES (?, ?, ?, ?, ?, ?)", False)
        If cmAddress.IDbCommand.Parameters.Count = 0 Then
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine1", SqlDbType.NVarChar, 200))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine2", SqlDbType.NVarChar, 200))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
        End If

        ' The conditions added to ErrorMask are the ones tested through DupKey and ForeignKeyError
        ' after ExecuteStmt.
        cmAddress.ErrorMask = cmAddress.ErrorMask Or ErrorMask.NoRowsAffected
        cmAddress.ErrorMask = cmAddress.ErrorMask Or ErrorMask.ForeignKey
        cmAddress.ErrorMask = cmAddress.ErrorMask Or ErrorMask.DuplicateKey
        ' Parameter indexes follow the column order of the INSERT text, from 0 for AddressGUID to
        ' 5 for PostcodeGUID.
        cmAddress.SetParameterGuid(0, rowAddress("AddressGUID"))
        cmAddress.SetParameter(1, rowAddress("AddressLine1"))
        cmAddress.SetParameter(2, rowAddress("AddressLine2"))
        cmAddress.SetParameterGuid(3, rowAddress("ClientGUID"))
        cmAddress.SetParameter(4, rowAddress("AddressTypeGUID"))
        cmAddress.SetParameterGuid(5, rowAddress("PostcodeGUID"))
        cmAddress.ExecuteStmt()

        ' A duplicate AddressGUID ends the save with AddressDuplicateKeyException, which makes
        ' Update roll back.
        If cmAddress.DupKey Then
            Throw New AddressDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        ' CheckIntegrityErrorsAddress throws on every path, so AddressUpdated is not raised for a
        ' row that broke a foreign key.
        If cmAddress.ForeignKeyError Then
            CheckIntegrityErrorsAddress()
        End If

        OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Insert))

        EndLevelAddress()

    End Sub

    ''' <summary>
    ''' Runs the same checks and events as InsertAddress; the row is matched by its current
    ''' AddressGUID, which is bound last as parameter 5 to follow the WHERE clause.
    ''' </summary>
    Private Sub UpdateAddress()

        CheckExtendedTableAddress()
        AfterConfirmAddress()
        Dim cmAddress As ReadWriteCommand

        cmAddress = connDefault.GetNewCommand("UPDATE [Address] SET [AddressLine1]=?, [AddressLine2]=?, [ClientGUID]=?, [AddressTypeGUID]=?, [PostcodeGUID]=?  WHERE [AddressGUID] = ?", False)
        If cmAddress.IDbCommand.Parameters.Count = 0 Then
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine1", SqlDbType.NVarChar, 200))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressLine2", SqlDbType.NVarChar, 200))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAddress.ErrorMask = cmAddress.ErrorMask Or ErrorMask.NoRowsAffected
        cmAddress.ErrorMask = cmAddress.ErrorMask Or ErrorMask.ForeignKey
        cmAddress.SetParameter(0, rowAddress("AddressLine1"))
        cmAddress.SetParameter(1, rowAddress("AddressLine2"))
        cmAddress.SetParameterGuid(2, rowAddress("ClientGUID"))
        cmAddress.SetParameter(3, rowAddress("AddressTypeGUID"))
        cmAddress.SetParameterGuid(4, rowAddress("PostcodeGUID"))
        cmAddress.SetParameterGuid(5, rowAddress("AddressGUID"))
        cmAddress.ExecuteStmt()

        If cmAddress.ForeignKeyError Then
            CheckIntegrityErrorsAddress()
        End If

        OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Update))

        EndLevelAddress()

    End Sub

    ''' <summary>
    ''' Works on the copy made by ReadRowAddress. AddressUpdating is raised in Delete mode, the row
    ''' is removed by AddressGUID, AddressUpdated follows, and only then is the copy marked deleted.
    ''' </summary>
    Private Sub Delete()
        Dim cmAddress As ReadWriteCommand
        Gx_mode = StatementType.Delete
        AfterConfirmAddress()

        cmAddress = connDefault.GetNewCommand("DELETE FROM [Address]  WHERE [AddressGUID] = ?", False)
        If cmAddress.IDbCommand.Parameters.Count = 0 Then
            cmAddress.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddress.ErrorMask = cmAddress.ErrorMask Or ErrorMask.NoRowsAffected
        cmAddress.SetParameterGuid(0, rowAddress("AddressGUID"))
        cmAddress.ExecuteStmt()

        OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Delete))
        rowAddress.Delete()
        ' Gx_mode is saved and restored around EndLevelAddress, so the mode seen afterwards is
        ' unchanged.
        sMode3 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelAddress()
        Gx_mode = sMode3

    End Sub

    ''' <summary>
    ''' Resets the modification counter after each saved row.
    ''' </summary>
    Private Sub EndLevelAddress()
        IsModified = 0
    End Sub

#End Region

#Region " Database Scans "

    ''' <summary>
    ''' Builds the filtered SELECT from the shared column list, ordered by AddressGUID so that
    ''' paging skips rows in a stable order; startRow and maxRows are applied later by
    ''' LoadDataAddress, not in SQL.
    ''' </summary>
    Private Sub ScanByAddressGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim scmdbuf As String
        m_WhereString = " WHERE TM1.[AddressGUID] = ?"
        scmdbuf = "SELECT " & m_SelectString3 & "  FROM [Address] TM1" & m_WhereString & "  ORDER BY TM1.[AddressGUID] "

        cmAddressSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmAddressSelect6.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("AddressGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect6.SetParameterGuid(0, rowAddress("AddressGUID"))
        AddressSelect6 = cmAddressSelect6.FetchData()
        ' RcdFound3 is cleared so that ScanLoadAddress alone decides whether a first record
        ' exists.
        RcdFound3 = 0
        ScanLoadAddress()

    End Sub

    ''' <summary>
    ''' Same as ScanByAddressGUID, but filtered on the PostcodeGUID taken from the filter row.
    ''' </summary>
    Private Sub ScanByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim scmdbuf As String
        m_WhereString = " WHERE TM1.[PostcodeGUID] = ?"
        scmdbuf = "SELECT " & m_SelectString3 & "  FROM [Address] TM1" & m_WhereString & "  ORDER BY TM1.[AddressGUID] "

        cmAddressSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmAddressSelect6.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect6.SetParameterGuid(0, rowAddress("PostcodeGUID"))
        AddressSelect6 = cmAddressSelect6.FetchData()
        RcdFound3 = 0
        ScanLoadAddress()

    End Sub

    ''' <summary>
    ''' Filtered on the AddressTypeGUID taken from the filter row.
    ''' </summary>
    Private Sub ScanByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim scmdbuf As String
        m_WhereString = " WHERE TM1.[AddressTypeGUID] = ?"
        scmdbuf = "SELECT " & m_SelectString3 & "  FROM [Address] TM1" & m_WhereString & "  ORDER BY TM1.[AddressGUID] "

        cmAddressSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmAddressSelect6.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect6.SetParameter(0, rowAddress("AddressTypeGUID"))
        AddressSelect6 = cmAddressSelect6.FetchData()
        RcdFound3 = 0
        ScanLoadAddress()

    End Sub

    ''' <summary>
    ''' Filtered on the ClientGUID taken from the filter row.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim scmdbuf As String
        m_WhereString = " WHERE TM1.[ClientGUID] = ?"
        scmdbuf = "SELECT " & m_SelectString3 & "  FROM [Address] TM1" & m_WhereString & "  ORDER BY TM1.[AddressGUID] "

        cmAddressSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        If cmAddressSelect6.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect6.SetParameterGuid(0, rowAddress("ClientGUID"))
        AddressSelect6 = cmAddressSelect6.FetchData()
        RcdFound3 = 0
        ScanLoadAddress()

    End Sub

    ''' <summary>
    ''' Unfiltered scan of the whole table; m_WhereString is cleared so the shared SQL shape has no
    ''' WHERE clause.
    ''' </summary>
    Private Sub ScanStartAddress(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim scmdbuf As String

        m_WhereString = ""

        scmdbuf = "SELECT " & m_SelectString3 & "  FROM [Address] TM1" & m_WhereString & "  ORDER BY TM1.[AddressGUID] "
        cmAddressSelect6 = connDefault.GetNewCommand(scmdbuf, False)
        AddressSelect6 = cmAddressSelect6.FetchData()
        RcdFound3 = 0
        ScanLoadAddress()
    End Sub

    ''' <summary>
    ''' Advances the reader and copies the new record into rowAddress when one exists; RcdFound3
    ''' stays 0 once the results are exhausted.
    ''' </summary>
    Private Sub ScanNextAddress()
        cmAddressSelect6.hasMoreRows = AddressSelect6.Read()
        RcdFound3 = 0
        ScanLoadAddress()

    End Sub

    ''' <summary>
    ''' Advances past a record without copying it; used for the rows before startRow.
    ''' </summary>
    Private Sub SkipNextAddress()
        cmAddressSelect6.hasMoreRows = AddressSelect6.Read()
        RcdFound3 = 0
        If cmAddressSelect6.hasMoreRows Then
            RcdFound3 = 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the six columns of the current record into rowAddress by ordinal, in the order of
    ''' m_SelectString3, and sets RcdFound3 to 1; with no current record, rowAddress is left as is.
    ''' </summary>
    Private Sub ScanLoadAddress()
        Gx_mode = StatementType.Select
        If cmAddressSelect6.HasMoreRows Then
            RcdFound3 = 1
            rowAddress("AddressGUID") = dsDefault.Db.GetGuidNE(AddressSelect6, 0)
            rowAddress("AddressLine1") = dsDefault.Db.GetString(AddressSelect6, 1)
            rowAddress("AddressLine2") = dsDefault.Db.GetString(AddressSelect6, 2)
            rowAddress("ClientGUID") = dsDefault.Db.GetGuidNE(AddressSelect6, 3)
            rowAddress("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressSelect6, 4)
            rowAddress("PostcodeGUID") = dsDefault.Db.GetGuidNE(AddressSelect6, 5)
        End If

    End Sub

    ''' <summary>
    ''' Closes the scan reader once LoadDataAddress has finished with it.
    ''' </summary>
    Private Sub ScanEndAddress()
        AddressSelect6.Close()
    End Sub

#End Region

#Region " Level Validations "

    ''' <summary>
    ''' Raises AddressUpdating with the current row and Gx_mode before any write statement.
    ''' </summary>
    Private Sub AfterConfirmAddress()
        OnAddressUpdating(New AddressEventArgs(rowAddress, Gx_mode))
    End Sub

#End Region

#Region " Table Level Load "

    ''' <summary>
    ''' Each record needs a new detached row; otherwise the next read would overwrite a row already
    ''' in the table.
    ''' </summary>
    Private Sub CreateNewRowAddress()
        rowAddress = AddressSet.Address.NewAddressRow()
    End Sub

    ''' <summary>
    ''' Loads the unfiltered scan; unlike the filtered loaders, it creates its own target row
    ''' because no filter row was prepared.
    ''' </summary>
    Private Sub LoadChildAddress(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowAddress()

        ' EnforceConstraints is saved and restored around the load so the caller's setting is
        ' kept.
        Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
        ' BeginLoadData turns off notifications, index maintenance and constraints while rows are
        ' added; EndLoadData turns them back on.
        AddressSet.Address.BeginLoadData()

        ScanStartAddress(startRow, maxRows)
        LoadDataAddress(startRow, maxRows)
        AddressSet.Address.EndLoadData()
        AddressSet.EnforceConstraints = enforceConstraints

    End Sub

    ''' <summary>
    ''' Applies paging to the open scan: skip startRow records, then add records until maxRows are
    ''' loaded or the reader ends. Example with rows A to E, startRow 2 and maxRows 2: the scan
    ''' reads A, two skips move to C, ScanLoadAddress copies C, and the loop adds C and D before
    ''' stopping at count 2.
    ''' </summary>
    Private Sub LoadDataAddress(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' The loop also stops when the results run out, so a startRow past the end loads nothing.
        While (RcdFound3 <> 0 AndAlso startRow > 0)
            SkipNextAddress()
            startRow = startRow - 1
        End While

        Dim countAddress As Integer = 0
        If RcdFound3 <> 0 Then
            ' Reloads the current record, because SkipNextAddress moved the reader without copying
            ' values.
            ScanLoadAddress()
            ' A maxRows of 0 loads nothing; a negative value never matches the count and so loads
            ' every remaining record.
            While (RcdFound3 <> 0 AndAlso countAddress <> maxRows)
                countAddress = countAddress + 1
                LoadRowAddress()
                CreateNewRowAddress()
                ScanNextAddress()
            End While
        End If
        ' RcdFound3 is 0 when the loop ends because the reader ran out, so it is set back to 1
        ' when any row was loaded; FillByAddressGUID reads it as "found".
        If countAddress > 0 Then
            RcdFound3 = 1
        End If
        ScanEndAddress()

    End Sub

    ''' <summary>
    ''' Runs the key scan and loads its result under BeginLoadData, restoring the caller's
    ''' EnforceConstraints setting.
    ''' </summary>
    Private Sub LoadByAddressGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
        AddressSet.Address.BeginLoadData()
        ScanByAddressGUID(startRow, maxRows)
        LoadDataAddress(startRow, maxRows)
        AddressSet.Address.EndLoadData()

        AddressSet.EnforceConstraints = enforceConstraints

    End Sub

    ''' <summary>
    ''' Client-filtered load with the same sequence.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
        AddressSet.Address.BeginLoadData()
        ScanByClientGUID(startRow, maxRows)
        LoadDataAddress(startRow, maxRows)
        AddressSet.Address.EndLoadData()

        AddressSet.EnforceConstraints = enforceConstraints

    End Sub

    ''' <summary>
    ''' Load filtered by address type, with the same sequence.
    ''' </summary>
    Private Sub LoadByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
        AddressSet.Address.BeginLoadData()
        ScanByAddressTypeGUID(startRow, maxRows)
        LoadDataAddress(startRow, maxRows)
        AddressSet.Address.EndLoadData()

        AddressSet.EnforceConstraints = enforceConstraints

    End Sub

    ''' <summary>
    ''' Postcode-filtered load with the same sequence.
    ''' </summary>
    Private Sub LoadByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
        AddressSet.Address.BeginLoadData()
        ScanByPostcodeGUID(startRow, maxRows)
        LoadDataAddress(startRow, maxRows)
        AddressSet.Address.EndLoadData()

        AddressSet.EnforceConstraints = enforceConstraints

    End Sub

    ''' <summary>
    ''' Adds rowAddress, which still holds the values just copied from the reader, to the Address
    ''' table.
    ''' </summary>
    Private Sub AddRowAddress()
        AddressSet.Address.AddAddressRow(rowAddress)
    End Sub

#End Region

#Region " Add Change and Delete Events "

    ''' <summary>
    ''' Raised after each insert, update or delete statement has run, with the row and the statement
    ''' type.
    ''' </summary>
    Public Event AddressUpdated As AddressUpdateEventHandler
    Private Sub OnAddressUpdated(ByVal e As AddressEventArgs)
        RaiseEvent AddressUpdated(Me, e)
    End Sub
    ''' <summary>
    ''' Raised before each insert, update or delete statement, after the empty-key checks for an
    ''' insert or update.
    ''' </summary>
    Public Event AddressUpdating As AddressUpdateEventHandler
    Private Sub OnAddressUpdating(ByVal e As AddressEventArgs)
        RaiseEvent AddressUpdating(Me, e)
    End Sub

#End Region

#Region " Deklarit Boilerplate "

    ''' <summary>
    ''' Disposes the DataStore created by InitializeMembers; the loading, counting and update
    ''' methods call it in a Finally block or before throwing.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-call state to its defaults, gives the original-value holders new placeholder
    ''' objects and binds the resources used for message text.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound3 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__AddressLine1Original = New Object
        m__AddressLine2Original = New Object
        m__ClientGUIDOriginal = New Object
        m__AddressTypeGUIDOriginal = New Object
        m__PostcodeGUIDOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' A transaction stored in the thread's named slot is picked up only when none was assigned
        ' through Transaction, letting callers share a transaction without passing it in.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region

#Region " Misc "

    ' Deklarit Generated Variables
    Private ReadOnly m_SelectString3 As String = "TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID]"
    ''' <summary>
    ''' 1 while a scan has a current record or a load found rows, 0 otherwise.
    ''' </summary>
    Private RcdFound3 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True while the row being saved is a deletion.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Store created for each call by InitializeMembers and disposed by Cleanup; connections are
    ''' obtained from it.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pairs for the postcode, address type, client and whole-table COUNT
    ''' queries.
    ''' </summary>
    Private cmAddressSelect1 As ReadWriteCommand
    Private AddressSelect1 As IDataReader
    Private cmAddressSelect2 As ReadWriteCommand
    Private AddressSelect2 As IDataReader
    Private cmAddressSelect3 As ReadWriteCommand
    Private AddressSelect3 As IDataReader
    Private cmAddressSelect4 As ReadWriteCommand
    Private AddressSelect4 As IDataReader
    ''' <summary>
    ''' Command and reader shared by every scan; the Scan, Skip and Load methods all move this one
    ''' reader.
    ''' </summary>
    Private cmAddressSelect6 As ReadWriteCommand
    Private AddressSelect6 As IDataReader
    ''' <summary>
    ''' Statement type passed to the AddressUpdating event.
    ''' </summary>
    Private Gx_mode As StatementType
    ''' <summary>
    ''' Holds Gx_mode while it is temporarily changed.
    ''' </summary>
    Private sMode3 As StatementType
    ''' <summary>
    ''' Original column values captured by ReadRowAddress before each save.
    ''' </summary>
    Private m__AddressLine1Original As Object
    Private m__AddressLine2Original As Object
    Private m__ClientGUIDOriginal As Object
    Private m__AddressTypeGUIDOriginal As Object
    Private m__PostcodeGUIDOriginal As Object

    ''' <summary>
    ''' Event data for AddressUpdating and AddressUpdated, carrying the affected row and the
    ''' statement type; a handler can replace Row.
    ''' </summary>
    Public Class AddressEventArgs
        Inherits EventArgs
        
        Public Sub New(ByVal row As AddressDataSet.AddressRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Private m_statementType As System.Data.StatementType
        Private m_dataRow As AddressDataSet.AddressRow

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As AddressDataSet.AddressRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AddressDataSet.AddressRow)
                m_dataRow = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Raised by Fill when the requested AddressGUID has no row; the protected constructor rebuilds
    ''' the exception during deserialization.
    ''' </summary>
    <Serializable()> _
    Public Class AddressNotFoundException
        Inherits Deklarit.DataNotFoundException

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
    ''' Raised when the ClientGUID of a saved row names no Client row.
    ''' </summary>
    <Serializable()> _
    Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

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
    ''' Raised when PostcodeGUID names no Postcode row.
    ''' </summary>
    <Serializable()> _
    Public Class PostcodeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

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
    ''' Raised when AddressTypeGUID names no AddressType row.
    ''' </summary>
    <Serializable()> _
    Public Class AddressTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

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
    ''' Raised when a foreign key error was reported but every checked parent row was found.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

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
    ''' Raised when an insert collides with an existing AddressGUID.
    ''' </summary>
    <Serializable()> _
    Public Class AddressDuplicateKeyException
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
    ''' Handler signature for both AddressUpdating and AddressUpdated.
    ''' </summary>
    Public Delegate Sub AddressUpdateEventHandler(ByVal sender As Object, ByVal e As AddressEventArgs)

#End Region

End Class
End Namespace
