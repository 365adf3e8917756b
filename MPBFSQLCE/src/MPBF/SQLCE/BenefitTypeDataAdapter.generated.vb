' Reads and writes rows of the BenefitType table in a SQL Server Compact database through a typed
' BenefitTypeDataSet, and serves both the generic IDataAdapter contract and
' IBenefitTypeDataAdapter. Each public entry point calls InitializeMembers to build a fresh
' DataStore, gets a connection tied to the current transaction, does its work, and calls Cleanup
' to dispose that store. Reads open a cursor with ScanStartBenefittype or ScanByBenefitTypeGUID.
' LoadDataBenefittype then drains the cursor: it skips startRow rows and copies up to maxRows into
' the shared rowBenefitType, adding each one to the table. Update walks the changed rows inside
' one transaction and sends each to insert, update or delete, raising BenefitTypeUpdating before
' the SQL and BenefitTypeUpdated after it. The private steps pass their state only through fields
' such as rowBenefitType, RcdFound132 and Gx_mode, so the order in which they are called matters.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Reflection
Imports System.Threading
Imports System.Security.Permissions

Namespace MPBF.SQLCE

''' <summary>
''' Several Fill overloads implement members of both interfaces at once, so a caller holding either
''' interface reaches the same code.
''' </summary>
Public Class BenefitTypeDataAdapter
    Implements IDataAdapter, IBenefitTypeDataAdapter

    ''' <summary>
    ''' Thrown by the key-based Fill when no row has the requested BenefitTypeGUID; it carries the
    ''' usual four constructors so it can be serialized.
    ''' </summary>
    <Serializable()> _
    Public Class BenefitTypeNotFoundException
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
        ''' Serialization constructor, used when the exception is rebuilt from serialized data.
        ''' </summary>
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by InsertBenefittype when the insert reports a duplicate key through the command's
    ''' DupKey flag.
    ''' </summary>
    <Serializable()> _
    Public Class BenefitTypeDuplicateKeyException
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

        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckDeleteErrorsBenefittype when a Client row still refers to the BenefitType
    ''' being deleted.
    ''' </summary>
    <Serializable()> _
    Public Class ClientInvalidDeleteException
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

        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

#Region " Dataset "
    ''' <summary>
    ''' Typed dataset for the current call; each public Fill or Update reassigns it, so it holds
    ''' nothing useful between calls.
    ''' </summary>
    Private BenefitTypeSet As BenefitTypeDataSet
#End Region

#Region "Table and Command declaration"
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection so the work joins it; when unset, Initialize
    ''' takes it from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction

    'Tables Fields
    'BenefitType
    Private rowBenefitType As BenefitTypeDataSet.BenefitTypeRow
    ''' <summary>
    ''' Created by GetFillParameters; once a caller gives the first parameter a value, Fill(dataSet)
    ''' loads only that key instead of every row.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter

    ' Constants related to the table BenefitType
    Private ReadOnly m_SelectString132 As String = "TM1.[BenefitTypeGUID], TM1.[BenefitType]"

    ''' <summary>
    ''' Set to 1 when the last fetch or scan step stood on a row and 0 otherwise; the load loops
    ''' test it, and FillByBenefitTypeGUID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound132 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True while Update is saving a row in Deleted state; it selects Delete over
    ''' UpdateBenefittype.
    ''' </summary>
    Private _Gxremove As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Command and reader pair used only for the COUNT(*) query.
    ''' </summary>
    Private cmBenefitTypeSelect1 As Deklarit.Data.ReadWriteCommand
    Private BenefitTypeSelect1 As System.Data.IDataReader
    ''' <summary>
    ''' Scan cursor, opened by a Scan* method, kept open across ScanNextBenefittype and
    ''' SkipNextBenefittype, and closed by ScanEndBenefittype.
    ''' </summary>
    Private cmBenefitTypeSelect3 As Deklarit.Data.ReadWriteCommand
    Private BenefitTypeSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' Statement type of the row operation in progress; AfterConfirmBenefittype passes it to
    ''' BenefitTypeUpdating handlers.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode132 As System.Data.StatementType
    ''' <summary>
    ''' BenefitType value before any edit, captured by ReadRowBenefittype.
    ''' </summary>
    Private m__BenefitTypeOriginal As Object

#End Region

    ''' <summary>
    ''' Resets all per-call state: a new empty dataset (most callers replace it with theirs right
    ''' away), resource managers, counters, the transaction from the thread slot, and a new
    ''' DataStore on the configured connection string. It must run before dsDefault is used, and
    ''' Cleanup later disposes the store it creates.
    ''' </summary>
    Private Sub InitializeMembers()
        BenefitTypeSet = New BenefitTypeDataSet()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore( _
            New Deklarit.Data.SqlCeHandler(), _
            Configuration.ConnectionString, _
            DeklaritTransaction.TransactionSlotName)
    End Sub

#Region "Properties"
    Public Property Transaction() As System.Data.IDbTransaction _
    Implements IBenefitTypeDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As System.Data.IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Always reports Passthrough, and the setter discards whatever is assigned.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction _
    Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore, and the setter discards whatever is assigned.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction _
    Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on every read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection _
    Implements IDataAdapter.TableMappings
        Get
            Dim tables As New System.Data.Common.DataTableMappingCollection
            Return CType(tables, ITableMappingCollection)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType; it returns the dataset's existing
    ''' tables. With zero tables the array bound is -1, which gives an empty array.
    ''' </summary>
    Public Overridable Function FillSchema( _
    ByVal dataSet As DataSet, _
    ByVal schemaType As SchemaType) As DataTable() _
    Implements IDataAdapter.FillSchema

        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' Takes the key from the record's BenefitTypeGUID column and delegates to the key overload;
    ''' the column must hold a Guid or the CType fails.
    ''' </summary>
    Public Overridable Overloads Function Fill( _
    ByVal dataSet As BenefitTypeDataSet, _
    ByVal dataRecord As System.Data.IDataRecord) As Integer

        Return Fill(dataSet, CType(dataRecord("BenefitTypeGUID"), System.Guid))
    End Function

    Public Overridable Overloads Function Fill( _
    ByVal dataSet As BenefitTypeDataSet, _
    ByVal dataRecord As System.Data.DataRow) As Integer

        Return Fill(dataSet, CType(dataRecord("BenefitTypeGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Returns 0 on success. With no match it throws, building the message from the "inex" resource
    ''' and the localized table name.
    ''' </summary>
    Public Overridable Overloads Function Fill( _
    ByVal dataSet As BenefitTypeDataSet, _
    ByVal benefitTypeGUID As System.Guid) _
    As Integer Implements IBenefitTypeDataAdapter.Fill

        If Not FillByBenefitTypeGUID(dataSet, _
                benefitTypeGUID) Then
            Throw New BenefitTypeNotFoundException( _
                String.Format( _
                    Globalization.CultureInfo.InvariantCulture, _
                    resourceManager.GetString("inex"), _
                    resourceManagerTables.GetString("BenefitType")))
        Else
            Return 0
        End If
    End Function

    Public Overridable Overloads Function Fill( _
    ByVal dataSet As BenefitTypeDataSet) As Integer Implements IBenefitTypeDataAdapter.Fill

        ' Runs when GetFillParameters was called and its first parameter was given a value. The
        ' value is turned into text and parsed back as a Guid, and only that key is loaded, so the
        ' not-found exception can come out of this overload too.
        If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                ' Loads every row. startRow 0 skips nothing, and the page counter never equals
                ' maxRows -1, so the loop runs until the cursor is exhausted.
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                BenefitTypeSet = dataSet
                LoadChildBenefittype(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update does not treat them as
                ' inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Builds a detached row that carries only the key, which ScanByBenefitTypeGUID reads as its
    ''' parameter. The row joins the table only when a match is found. The result is read from
    ''' RcdFound132 after Cleanup has run.
    ''' </summary>
    Public Overridable Overloads Function FillByBenefitTypeGUID( _
    ByVal dataSet As BenefitTypeDataSet, _
    ByVal benefitTypeGUID As System.Guid) As Boolean Implements IBenefitTypeDataAdapter.FillByBenefitTypeGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            BenefitTypeSet = dataSet
            rowBenefitType = BenefitTypeSet.BenefitType.NewBenefitTypeRow

            rowBenefitType.BenefitTypeGUID = benefitTypeGUID

            LoadByBenefitTypeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' After the single-key load, RcdFound132 is 1 exactly when a row was added. With no match,
        ' the scan leaves it at 0.
        If RcdFound132 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' A typed dataset is filled directly. Any other DataSet gets a temporary typed dataset that is
    ''' filled with all rows and merged in, and 0 is returned either way.
    ''' </summary>
    Public Overridable Overloads Function Fill( _
    ByVal dataSet As DataSet) As Integer _
    Implements IDataAdapter.Fill, _
        IBenefitTypeDataAdapter.Fill

        BenefitTypeSet = TryCast(dataSet, BenefitTypeDataSet)

        If Not BenefitTypeSet Is Nothing Then
            Return Fill(BenefitTypeSet)
        Else
            BenefitTypeSet = New BenefitTypeDataSet
            Fill(BenefitTypeSet)
            dataSet.Merge(BenefitTypeSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Paging happens on the client over the GUID-ordered scan. For example, startRow 10 and
    ''' maxRows 5 load the 11th through 15th rows. maxRows 0 loads nothing, and a negative maxRows
    ''' loads every remaining row. The return value is 0, not the number of rows loaded.
    ''' </summary>
    Public Overridable Function FillPage( _
    ByVal dataSet As BenefitTypeDataSet, _
    ByVal startRow As Integer, _
    ByVal maxRows As Integer) As Integer Implements IBenefitTypeDataAdapter.FillPage

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            BenefitTypeSet = dataSet
            LoadChildBenefittype(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Opens its own DataStore only for the count and disposes it again in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IBenefitTypeDataAdapter.GetRecordCount

        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmBenefitTypeSelect1 = connDefault.GetNewCommand( _
                "SELECT COUNT(*)" & _
                " FROM [BenefitType] " _
                , False)
        BenefitTypeSelect1 = cmBenefitTypeSelect1.FetchData()
        ' A null count is reported as 0.
        If BenefitTypeSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = BenefitTypeSelect1.GetInt32(0)
        End If
        BenefitTypeSelect1.Close()
        Return recordCount
    End Function


    ''' <summary>
    ''' Builds the one-element BenefitTypeGUID array only once and returns that same array
    ''' afterwards, so a value set on it stays and steers later Fill(dataSet) calls.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim tmpParam As New System.Data.SqlServerCe.SqlCeParameter("BenefitTypeGUID", System.Data.SqlDbType.UniqueIdentifier)
            Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {tmpParam}
        End If

        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Saves every changed row in one transaction on connDefault. Any exception rolls back and is
    ''' rethrown, so either all changes land or none do, and AcceptChanges runs only after the
    ''' commit.
    ''' </summary>
    Public Overridable Overloads Function Update( _
    ByVal dataSet As DataSet) As Integer _
    Implements IDataAdapter.Update, _
              IBenefitTypeDataAdapter.Update

        InitializeMembers()

        BenefitTypeSet = TryCast(dataSet, BenefitTypeDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not BenefitTypeSet Is Nothing Then

            Try
                ' Begins the transaction that the commit and the rollback in the Catch below both
                ' end.
                connDefault.BeginTransaction()

                For Each BenefitTypeRow As BenefitTypeDataSet.BenefitTypeRow _
                    In BenefitTypeSet.BenefitType
                    rowBenefitType = BenefitTypeRow
                    ' Unchanged rows are skipped, so only Added, Modified and Deleted rows reach
                    ' the database.
                    If Not Deklarit.Data.Helpers.IsRowChanged(rowBenefitType) Then
                        Continue For
                    End If

                    ' Must run first: it sets Gx_mode and _Gxremove, and for deleted rows it
                    ' replaces rowBenefitType with a copy of the original values.
                    ReadRowBenefittype()
                    ' Added rows are inserted; other changed rows are deleted when _Gxremove is
                    ' set and updated otherwise.
                    If rowBenefitType.RowState = DataRowState.Added Then

                        ' Insert record
                        InsertBenefittype()
                    Else
                        If _Gxremove Then

                            ' Delete record
                            Delete()
                        Else

                            ' Update record
                            UpdateBenefittype()
                        End If
                    End If
                Next

                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch e As Exception
                connDefault.Rollback()
                Throw e
            Finally
                Cleanup()
            End Try
        Else
            ' Also reached when dataSet is Nothing, because TryCast then yields Nothing; the store
            ' is released before the ArgumentException is thrown.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        ' Always 0, not the number of rows saved.
        Return 0
    End Function

#Region "Table BenefitType"

    ''' <summary>
    ''' Adds the row the scan just filled to the table.
    ''' </summary>
    Private Sub LoadRowBenefittype()

        AddRowBenefittype()
    End Sub

    Private Sub ReadRowBenefittype()
        Gx_mode = Mode.FromRowState(rowBenefitType.RowState)
        If (rowBenefitType.RowState = System.Data.DataRowState.Added) Then
            ' An added row has no Original version, so its current value is taken instead.
            Me.m__BenefitTypeOriginal = rowBenefitType("BenefitType")
        Else
            Me.m__BenefitTypeOriginal = rowBenefitType("BenefitType", System.Data.DataRowVersion.Original)
        End If

        _Gxremove = (rowBenefitType.RowState = System.Data.DataRowState.Deleted)

        If _Gxremove Then
            ' The current values of a Deleted row cannot be read in ADO.NET, so the delete path
            ' works on a row made from the original values.
            rowBenefitType = CType(DataSetUtil.CloneOriginalDataRow(rowBenefitType), BenefitTypeDataSet.BenefitTypeRow)
        End If
    End Sub

    ''' <summary>
    ''' Fetches the row whose key is in rowBenefitType, overwrites its two columns with the stored
    ''' values, and sets RcdFound132 to 1 or 0.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim BenefitTypeSelect As System.Data.IDataReader
        Dim cmDefault As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand( _
                    "SELECT [BenefitTypeGUID], [BenefitType]" & _
                    " FROM [BenefitType]" & _
                    " WHERE [BenefitTypeGUID] = ? ", _
                    False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them does not get duplicates.
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add( _
                        New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))

        End If

        cmDefault.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
        BenefitTypeSelect = cmDefault.FetchData()
        If cmDefault.HasMoreRows Then
            RcdFound132 = 1
            rowBenefitType("BenefitTypeGUID") = dsDefault.Db.GetGuid( _
                            BenefitTypeSelect, _
                            0)
            rowBenefitType("BenefitType") = dsDefault.Db.GetString( _
                            BenefitTypeSelect, _
                            1)
            sMode132 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode132
        Else
            RcdFound132 = 0
        End If
        BenefitTypeSelect.Close()
    End Sub

    ''' <summary>
    ''' Raises Updating, inserts both columns with the row's current values, and raises Updated only
    ''' after the insert has succeeded.
    ''' </summary>
    Private Sub InsertBenefittype()

        AfterConfirmBenefittype()
        Dim cmDefault As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand( _
                    "INSERT INTO [BenefitType] ([BenefitTypeGUID], [BenefitType])" & _
                    " VALUES (?, ?)" _
                    , False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add( _
                        New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
            cmDefault.IDbCommand.Parameters.Add( _
                        New SqlCeParameter("BenefitType", SqlDbType.NVarChar, 100))

        End If

        ' With this flag a key clash does not surface as a provider error; it is read from DupKey
        ' and rethrown as BenefitTypeDuplicateKeyException, and Update's Catch then rolls the
        ' transaction back.
        cmDefault.ErrorMask = cmDefault.ErrorMask Or ErrorMask.IgnoreOnDuplicateKey
        cmDefault.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
        cmDefault.SetParameter(1, rowBenefitType("BenefitType"))

        cmDefault.ExecuteStmt()
        If cmDefault.DupKey Then
            Throw New BenefitTypeDuplicateKeyException( _
                         resourceManager.GetString("noupdate"))
        End If

        OnBenefitTypeUpdated(New BenefitTypeEventArgs( _
                                rowBenefitType, _
                                System.Data.StatementType.Insert))

        EndLevelBenefittype()
    End Sub

    ''' <summary>
    ''' Writes only the BenefitType column, matching on the row's BenefitTypeGUID, with the Updating
    ''' and Updated events around the statement.
    ''' </summary>
    Private Sub UpdateBenefittype()

        AfterConfirmBenefittype()

        Dim cmDefault As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand( _
               "UPDATE [BenefitType] SET [BenefitType]=?" & _
               "  WHERE [BenefitTypeGUID] = ?" _
                   , False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add( _
                         New SqlCeParameter("BenefitType", SqlDbType.NVarChar, 100))
            cmDefault.IDbCommand.Parameters.Add( _
                         New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
        End If

        cmDefault.SetParameter(0, rowBenefitType("BenefitType"))
        cmDefault.SetParameter(1, rowBenefitType("BenefitTypeGUID"))

        cmDefault.ExecuteStmt()

        OnBenefitTypeUpdated(New BenefitTypeEventArgs( _
                                   rowBenefitType, _
                                   System.Data.StatementType.Update))

        EndLevelBenefittype()
    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete, so Updating handlers see a delete even though
    ''' ReadRowBenefittype derived the mode from the row state.
    ''' </summary>
    Private Sub Delete()

        Gx_mode = System.Data.StatementType.Delete
        AfterConfirmBenefittype()

        Dim cmDefault As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand( _
              "DELETE FROM [BenefitType]" & _
              "  WHERE [BenefitTypeGUID] = ?" _
                  , False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add( _
                    New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
        End If

        ' A missing row passes quietly. A foreign-key violation is reported in ForeignKeyError
        ' instead of being raised, so the code can name the referencing table.
        cmDefault.ErrorMask = cmDefault.ErrorMask Or ErrorMask.IgnoreOnRowNotFound Or ErrorMask.ForeignKey
        cmDefault.SetParameter(0, rowBenefitType("BenefitTypeGUID"))

        cmDefault.ExecuteStmt()

        ' Throws ClientInvalidDeleteException when a Client row still holds this key. When none is
        ' found, execution carries on to the Updated event.
        If cmDefault.ForeignKeyError Then
            CheckDeleteErrorsBenefittype()
        End If

        OnBenefitTypeUpdated(New BenefitTypeEventArgs( _
                                  rowBenefitType, _
                                  System.Data.StatementType.Delete))
        rowBenefitType.Delete()
        sMode132 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelBenefittype()
        Gx_mode = sMode132
    End Sub

    ''' <summary>
    ''' Queries Client for any row with this BenefitTypeGUID. The reader is closed before the throw,
    ''' so it is not left open.
    ''' </summary>
    Private Sub CheckDeleteErrorsBenefittype()
        Dim BenefitTypeSelect As System.Data.IDataReader
        Dim cmDefault As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand( _
                    "SELECT [ClientGUID] FROM [Client] WHERE [BenefitTypeGUID] = ? " _
                    , False)
        If cmDefault.IDbCommand.Parameters.Count = 0 Then
            cmDefault.IDbCommand.Parameters.Add( _
                        New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))

        End If

        cmDefault.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
        BenefitTypeSelect = cmDefault.FetchData()
        If cmDefault.HasMoreRows Then
            BenefitTypeSelect.Close()
            Throw New ClientInvalidDeleteException( _
                      String.Format(resourceManager.GetString("del"), _
                      "Client"))
        End If
        BenefitTypeSelect.Close()
    End Sub

    ''' <summary>
    ''' Clears the modified flag once a row's statement is done.
    ''' </summary>
    Private Sub EndLevelBenefittype()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Opens the scan filtered to the key held in rowBenefitType, so the caller must set that key
    ''' first. startRow and maxRows are not used here, because LoadDataBenefittype does the paging.
    ''' </summary>
    Private Sub ScanByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = _
            " WHERE TM1.[BenefitTypeGUID] = ?"
        Dim statementString As String = _
                    "SELECT " & m_SelectString132 & _
                    "  FROM [BenefitType] TM1" & _
                       m_WhereString & _
                    "  ORDER BY TM1.[BenefitTypeGUID] "

        cmBenefitTypeSelect3 = connDefault.GetNewCommand(statementString, False)
        If cmBenefitTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            cmBenefitTypeSelect3.IDbCommand.Parameters.Add( _
                        New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))

        End If

        cmBenefitTypeSelect3.SetParameter(0, rowBenefitType("BenefitTypeGUID"))

        BenefitTypeSelect3 = cmBenefitTypeSelect3.FetchData()
        ' Cleared before ScanLoadBenefittype so the flag shows only whether this fetch found a
        ' row.
        RcdFound132 = 0
        ScanLoadBenefittype()
    End Sub

    ''' <summary>
    ''' Same SELECT with an empty WHERE, so every row comes back ordered by GUID. Rows before
    ''' startRow are still read one by one and thrown away.
    ''' </summary>
    Private Sub ScanStartBenefittype(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim statementString As String = _
                    "SELECT " & m_SelectString132 & _
                    "  FROM [BenefitType] TM1" & _
                       m_WhereString & _
                    "  ORDER BY TM1.[BenefitTypeGUID] "

        cmBenefitTypeSelect3 = connDefault.GetNewCommand(statementString, False)

        BenefitTypeSelect3 = cmBenefitTypeSelect3.FetchData()
        RcdFound132 = 0
        ScanLoadBenefittype()
    End Sub

    ''' <summary>
    ''' Moves the reader on, records in HasMoreRows whether a row exists, and copies that row's
    ''' columns if it does.
    ''' </summary>
    Private Sub ScanNextBenefittype()
        cmBenefitTypeSelect3.HasMoreRows = BenefitTypeSelect3.Read()

        RcdFound132 = 0
        ScanLoadBenefittype()
    End Sub

    ''' <summary>
    ''' Moves the reader on without copying any columns; used to throw away the rows before
    ''' startRow.
    ''' </summary>
    Private Sub SkipNextBenefittype()
        cmBenefitTypeSelect3.HasMoreRows = BenefitTypeSelect3.Read()

        RcdFound132 = 0
        If cmBenefitTypeSelect3.HasMoreRows = True Then
            RcdFound132 = 1
        End If
    End Sub

    ''' <summary>
    ''' Column indexes 0 and 1 follow the order in m_SelectString132. The flag is only ever set to 1
    ''' here, so callers clear it first.
    ''' </summary>
    Private Sub ScanLoadBenefittype()

        Gx_mode = System.Data.StatementType.Select
        If cmBenefitTypeSelect3.HasMoreRows Then
            RcdFound132 = 1

            rowBenefitType("BenefitTypeGUID") = dsDefault.Db.GetGuid(BenefitTypeSelect3, 0)

            rowBenefitType("BenefitType") = dsDefault.Db.GetString(BenefitTypeSelect3, 1)
        End If

    End Sub

    ''' <summary>
    ''' Closes the scan reader; LoadDataBenefittype calls it once its loops are finished.
    ''' </summary>
    Private Sub ScanEndBenefittype()
        BenefitTypeSelect3.Close()
    End Sub

    ''' <summary>
    ''' Raised before any SQL runs. If a handler throws, the row is not saved and Update rolls back
    ''' the whole transaction.
    ''' </summary>
    Private Sub AfterConfirmBenefittype()
        OnBenefitTypeUpdating(New BenefitTypeEventArgs( _
                                  rowBenefitType, _
                                  Gx_mode))
    End Sub

    ''' <summary>
    ''' A new detached row is needed after each add, because the added row now belongs to the table
    ''' and filling it again would overwrite loaded data.
    ''' </summary>
    Private Sub CreateNewRowBenefittype()

        rowBenefitType = BenefitTypeSet.BenefitType.NewBenefitTypeRow
    End Sub

    ''' <summary>
    ''' Loads all rows, or one page of them, into the table; BeginLoadData and EndLoadData bracket
    ''' the load.
    ''' </summary>
    Private Sub LoadChildBenefittype( _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer)

        CreateNewRowBenefittype()

        ' EnforceConstraints is saved before the load and restored afterwards, so the dataset's
        ' setting is unchanged after the call.
        Dim orgEnforceConstraints As Boolean = BenefitTypeSet.EnforceConstraints
        BenefitTypeSet.BenefitType.BeginLoadData()
        ScanStartBenefittype(startRow, maxRows)
        LoadDataBenefittype(startRow, maxRows)
        BenefitTypeSet.BenefitType.EndLoadData()
        BenefitTypeSet.EnforceConstraints = orgEnforceConstraints
    End Sub

    ''' <summary>
    ''' Example with rows A, B and C, startRow 1 and maxRows 1: the scan stands on A, one skip moves
    ''' it to B, B is copied and added, the next read reaches C, and pageCount now equals maxRows,
    ''' so only B is loaded.
    ''' </summary>
    Private Sub LoadDataBenefittype( _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer)

        ' If skipping runs past the last row, RcdFound132 drops to 0 and nothing is loaded.
        While RcdFound132 <> 0 AndAlso startRow > 0
            SkipNextBenefittype()
            startRow = startRow - 1
        End While

        Dim pageCount As Integer = 0

        If RcdFound132 <> 0 Then
            ' The columns are copied again here because SkipNextBenefittype moves the reader
            ' without copying them.
            ScanLoadBenefittype()
            ' Each pass adds the current row, makes a new detached row, and reads the next record
            ' into it; the last row read is never added.
            While RcdFound132 <> 0 AndAlso pageCount <> maxRows
                pageCount = pageCount + 1
                LoadRowBenefittype()
                CreateNewRowBenefittype()
                ScanNextBenefittype()
            End While
        End If

        ' Sets the flag to 1 whenever at least one row was added; FillByBenefitTypeGUID depends on
        ' this.
        If pageCount > 0 Then
            RcdFound132 = 1
        End If
        ScanEndBenefittype()
    End Sub

    ''' <summary>
    ''' Works like LoadChildBenefittype but runs the key-filtered scan, and it reuses the row the
    ''' caller already made instead of creating one.
    ''' </summary>
    Private Sub LoadByBenefitTypeGUID( _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer)

        Dim orgEnforceConstraints As Boolean = BenefitTypeSet.EnforceConstraints
        BenefitTypeSet.BenefitType.BeginLoadData()
        ScanByBenefitTypeGUID(startRow, maxRows)
        LoadDataBenefittype(startRow, maxRows)
        BenefitTypeSet.BenefitType.EndLoadData()
        BenefitTypeSet.EnforceConstraints = orgEnforceConstraints
    End Sub

    Private Sub AddRowBenefittype()
        BenefitTypeSet.BenefitType.AddBenefitTypeRow(rowBenefitType)
    End Sub

#End Region

#Region "Adapter event handling"

    ''' <summary>
    ''' Carries the affected row and statement type to handlers; Row can be replaced, but the
    ''' adapter does not read it back.
    ''' </summary>
    Public Class BenefitTypeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As BenefitTypeDataSet.BenefitTypeRow, ByVal statementType As StatementType)

            m_dataRow = row
            m_statementType = statementType
        End Sub

        Private m_statementType As StatementType
        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Private m_dataRow As BenefitTypeDataSet.BenefitTypeRow
        Public Property Row() As BenefitTypeDataSet.BenefitTypeRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal value As BenefitTypeDataSet.BenefitTypeRow)
                m_dataRow = value
            End Set
        End Property
    End Class

    Public Delegate Sub BenefitTypeUpdateEventHandler(ByVal sender As Object, ByVal e As BenefitTypeEventArgs)

    Public Event BenefitTypeUpdated _
        As BenefitTypeUpdateEventHandler

    ''' <summary>
    ''' BenefitTypeUpdatedEvent is the backing field VB generates for the event; it is Nothing while
    ''' no handler is attached.
    ''' </summary>
    Private Sub OnBenefitTypeUpdated(ByVal e As BenefitTypeEventArgs)
        If Not BenefitTypeUpdatedEvent Is Nothing Then
            RaiseEvent BenefitTypeUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised by AfterConfirmBenefittype before each insert, update or delete statement.
    ''' </summary>
    Public Event BenefitTypeUpdating _
        As BenefitTypeUpdateEventHandler

    Private Sub OnBenefitTypeUpdating(ByVal e As BenefitTypeEventArgs)
        If Not BenefitTypeUpdatingEvent Is Nothing Then
            RaiseEvent BenefitTypeUpdating(Me, e)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Disposes the DataStore made by InitializeMembers. Every entry point that calls
    ''' InitializeMembers reaches this in a Finally or before throwing.
    ''' </summary>
    Protected Sub Cleanup() 'Release resources.
        dsDefault.Dispose()
    End Sub

#Region " Initialize "
    ''' <summary>
    ''' Looks up the thread-slot transaction only when none is set, so a transaction assigned
    ''' through the property takes precedence.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance

        resourceManagerTables = New System.Resources.ResourceManager( _
            "Tables", _
            Assembly.GetExecutingAssembly())

        RcdFound132 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__BenefitTypeOriginal = New Object
        IsModified = 0

        m_WhereString = ""

        If Transaction Is Nothing Then
            ' Thread.GetData returns Object; Option Strict Off lets it be assigned to an
            ' IDbTransaction with an implicit cast.
            Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

#End Region

End Class
End Namespace
