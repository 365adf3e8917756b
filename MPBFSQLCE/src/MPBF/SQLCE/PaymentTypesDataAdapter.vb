' Moves rows of the PaymentTypes table between a SQL Server Compact database and a typed
' PaymentTypesDataSet, through the IDataAdapter contract plus typed fill, paging, count and update
' calls. Every public operation first runs InitializeMembers to build a fresh DataStore and reset
' shared state, then takes a connection, does its work and disposes the DataStore in Cleanup, so
' calls on one instance must not overlap. Reads share one command and reader, a current row and
' the RcdFound116 flag: a scan method opens the query, ScanLoadPaymenttypes copies the current
' record into the row, and LoadDataPaymenttypes skips, adds and advances. Update walks the changed
' rows inside one connection transaction and picks insert, update or delete from each row's state.
' It raises PaymentTypesUpdating before each write and PaymentTypesUpdated after it.
Option Strict On
Option Explicit On 

Imports System
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE
Imports System.Globalization
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports System.ComponentModel
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Gui
Imports Deklarit.Utils

Namespace MPBF.SQLCE
#Region "Data Adapter Class"
Public Class PaymentTypesDataAdapter
    Implements System.Data.IDataAdapter, IPaymentTypesDataAdapter

    ''' <summary>
    ''' Typed set being filled or updated. InitializeMembers replaces it with a new set, so each
    ''' operation assigns its own argument to it after that call.
    ''' </summary>
    Private PaymentTypesSet As [PaymentTypesDataSet]

    ''' <summary>
    ''' Passed to GetReadWriteConnection on every operation. When it is Nothing at Initialize it is
    ''' read from the thread's named data slot, and it is then kept for later calls on this
    ''' instance.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction

    ''' <summary>
    ''' Current row shared by the scan, load and write steps. Scans write fetched values into it,
    ''' and Update points it at each changed row in turn.
    ''' </summary>
    Private rowPaymentTypes As PaymentTypesDataSet.PaymentTypesRow
    ''' <summary>
    ''' Created by GetFillParameters on first use. A non-Nothing Value on its first element makes
    ''' Fill(PaymentTypesDataSet) load only that key.
    ''' </summary>
    Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()

    ''' <summary>
    ''' Gives each operation a new typed set, reset state and a new DataStore built from the
    ''' configured connection string and the transaction slot name. It must run before any
    ''' connection is taken, because Cleanup disposed the previous DataStore.
    ''' </summary>
    Private Sub InitializeMembers()
        PaymentTypesSet = New PaymentTypesDataSet()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
    End Sub

#Region "Adapter Properties"
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter always reports Passthrough, and assigned values are dropped.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' The getter always reports Ignore, and assigned values are dropped.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on every read, so mappings added to it are not kept and
    ''' play no part in Fill.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

#End Region
#Region "Adapter Methods"
    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType; it only returns the tables the
    ''' DataSet already holds, copied into a new array. A set with no tables gives an array of
    ''' length zero.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim loDataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(loDataTables, 0)
        Return loDataTables
    End Function

    ''' <summary>
    ''' Both record overloads read the PaymentTypeGUID column and pass it to the key overload. A
    ''' value that is not a Guid fails the CType conversion.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As PaymentTypesDataSet, ByVal dataRecord As IDataRecord) As Int32
        Return Fill(dataSet, CType(dataRecord.Item("PaymentTypeGUID"), System.Guid))
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As PaymentTypesDataSet, ByVal dataRecord As DataRow) As Int32
        Return Fill(dataSet, CType(dataRecord.Item("PaymentTypeGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Turns a miss from FillByPaymentTypeGUID into PaymentTypesNotFoundException, whose message is
    ''' built from the "inex" resource and the table's display name from the Tables resources. On
    ''' success it returns 0, not a row count.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As PaymentTypesDataSet, ByVal paymentTypeGUID As System.Guid) As Int32 Implements IPaymentTypesDataAdapter.Fill
        If Not FillByPaymentTypeGUID(dataSet, paymentTypeGUID) Then
            Throw New PaymentTypesNotFoundException(System.String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                resourceManagerTables.GetString("Payment Types")))
        End If
        Return 0
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As PaymentTypesDataSet) As Int32 Implements IPaymentTypesDataAdapter.Fill
        ' Fill parameters are used only after GetFillParameters has created them and a value has
        ' been assigned. The value goes through ToString and is parsed back as a Guid, so a Guid
        ' or its standard string form works, while any other text makes the Guid constructor
        ' throw.
        If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                PaymentTypesSet = dataSet
                ' Loads every row: startRow 0 skips nothing, and maxRows -1 never equals the row
                ' count, which starts at 1.
                LoadChildPaymenttypes(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update does not write them back as
                ' inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    Public Overridable Overloads Function FillByPaymentTypeGUID(ByVal dataSet As PaymentTypesDataSet, ByVal paymentTypeGUID As System.Guid) As Boolean Implements IPaymentTypesDataAdapter.FillByPaymentTypeGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            PaymentTypesSet = dataSet
            ' The row is detached and carries only the key, because ScanByPaymentTypeGUID reads
            ' its parameter from rowPaymentTypes. When a match is found, that same row is filled
            ' and added to the table.
            rowPaymentTypes = PaymentTypesSet.PaymentTypes.NewPaymentTypesRow()
            rowPaymentTypes.PaymentTypeGUID = paymentTypeGUID
            LoadByPaymentTypeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound116 outlives Cleanup. LoadDataPaymenttypes leaves it at 1 when at least one row
        ' was added, and at 0 when the key query returned nothing.
        If (RcdFound116 = 0) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Any other DataSet is filled through a new typed set, which is then merged into it.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IPaymentTypesDataAdapter.Fill
        ' TryCast gives Nothing instead of throwing for an untyped set, which selects the merge
        ' path.
        Me.PaymentTypesSet = TryCast(dataSet, PaymentTypesDataSet)
        If (Not Me.PaymentTypesSet Is Nothing) = True Then
            Return Fill(Me.PaymentTypesSet)
        Else
            Me.PaymentTypesSet = New PaymentTypesDataSet
            Fill(Me.PaymentTypesSet)
            ' Merge copies the loaded table and its rows into the caller's set, adding the
            ' PaymentTypes table if the set lacks it.
            dataSet.Merge(Me.PaymentTypesSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Loads one page in key order: startRow rows are skipped and at most maxRows are added. A
    ''' negative maxRows loads the rest of the table. The return is 0, not the number of rows
    ''' loaded.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As PaymentTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPaymentTypesDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                PaymentTypesSet = dataSet
                LoadChildPaymenttypes(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

    Private recordCount As Int32

    ''' <summary>
    ''' Has its own InitializeMembers and Cleanup pair and loads nothing into any set.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCount() As Integer Implements IPaymentTypesDataAdapter.GetRecordCount
        Dim count As Integer
        Try
            InitializeMembers()
            count = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return count
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmPaymentTypesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [PaymentTypes] ", False)
        PaymentTypesSelect1 = cmPaymentTypesSelect1.FetchData()
        ' A NULL count is read as 0.
        If PaymentTypesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = PaymentTypesSelect1.GetInt32(0)
        End If
            PaymentTypesSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' The same array is returned on every call, so a Value the caller sets on its single
    ''' PaymentTypeGUID parameter is seen by the next Fill(PaymentTypesDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) = True Then
                            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier)}
                    End If
        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Only typed sets are accepted; any other set gets an ArgumentException after Cleanup. Rows
    ''' are written in table order, and the return is always 0.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IPaymentTypesDataAdapter.Update
        InitializeMembers()
        Me.PaymentTypesSet = TryCast(dataSet, PaymentTypesDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If (Not Me.PaymentTypesSet Is Nothing) = True Then
            Try
                ' One transaction covers all rows, so a failure on any row also undoes the writes
                ' already made for earlier rows.
                connDefault.BeginTransaction()
                For Each currentRow As PaymentTypesDataSet.PaymentTypesRow In Me.PaymentTypesSet.PaymentTypes
                    Me.rowPaymentTypes = currentRow
                    If Deklarit.Data.Helpers.IsRowChanged(Me.rowPaymentTypes) = True Then
                        ' Must run before the branch, because it sets _Gxremove and Gx_mode and
                        ' swaps a deleted row for a copy holding its original values.
                        Me.ReadRowPaymenttypes()
                        If Me.rowPaymentTypes.RowState = DataRowState.Added Then
                            Me.InsertPaymenttypes()
                        ElseIf Me._Gxremove = True Then
                            Me.Delete()
                        Else
                            Me.UpdatePaymenttypes()
                        End If
                    End If
                Next
                connDefault.Commit()
                    ' AcceptChanges runs only after Commit, so when the commit or any write fails
                    ' the rows keep their Added, Modified or Deleted state.
                    dataSet.AcceptChanges()
            Catch errorException As Exception
                connDefault.Rollback()
                Throw errorException
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New System.ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private PaymentTypesSelect3 As System.Data.IDataReader
    Private cmPaymentTypesSelect3 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' Column list shared by both scan queries. Its order fixes ordinal 0 for the key and ordinal 1
    ''' for PaymentType in ScanLoadPaymenttypes.
    ''' </summary>
    Private ReadOnly m_SelectString116 As String = "TM1.[PaymentTypeGUID], TM1.[PaymentType]"
#End Region
#Region "Adapter Methods durings Update"

    Private Sub LoadRowPaymenttypes()
        AddRowPaymenttypes()
    End Sub

    ''' <summary>
    ''' Holds PaymentType as it was before edits for modified or deleted rows, and the current value
    ''' for added rows.
    ''' </summary>
    Dim m__PaymentTypeOriginal As Object
        ''' <summary>
        ''' Statement kind for the current row, sent with the PaymentTypesUpdating event. Scans set
        ''' it to Select.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' In ADO.NET the current version of a Deleted row cannot be read, so a copy built from its
    ''' original values stands in for it in the delete steps.
    ''' </summary>
    Private Sub ReadRowPaymenttypes()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowPaymentTypes.RowState)
        If (rowPaymentTypes.RowState <> DataRowState.Added) Then
            m__PaymentTypeOriginal = rowPaymentTypes.Item("PaymentType", DataRowVersion.Original)
        Else
            m__PaymentTypeOriginal = rowPaymentTypes.Item("PaymentType")
        End If
        Me._Gxremove = (rowPaymentTypes.RowState = System.Data.DataRowState.Deleted)
        If (Me._Gxremove = True) Then
            rowPaymentTypes = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowPaymentTypes), PaymentTypesDataSet.PaymentTypesRow)
        End If
    End Sub

    Private Sub CheckExtendedTablePaymenttypes()
        ' An empty key is rejected before an insert or update; Delete does not run this check.
        If System.Guid.Empty.Equals(rowPaymentTypes.PaymentTypeGUID) = True Then
            Throw New Deklarit.EmptyNotAllowedException(System.String.Format(resourceManager.GetString("notnullempty"), "Payment Type GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Looks up the current row's key and copies the stored values into rowPaymentTypes, setting
    ''' RcdFound116 to 1 on a hit and 0 on a miss.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmDeklaritDefault116 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [PaymentTypeGUID], [PaymentType] FROM [PaymentTypes] WHERE [PaymentTypeGUID] = ? ", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them is used as it is. The other commands below follow the same rule.
        If (cmDeklaritDefault116.IDbCommand.Parameters.Count = 0) Then
            cmDeklaritDefault116.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmDeklaritDefault116.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
        Dim PaymentTypes116 As System.Data.IDataReader = cmDeklaritDefault116.FetchData()
        If cmDeklaritDefault116.HasMoreRows Then
            RcdFound116 = 1
            rowPaymentTypes.Item("PaymentTypeGUID") = dsDefault.Db.GetGuidNE(PaymentTypes116, 0)
            rowPaymentTypes.Item("PaymentType") = dsDefault.Db.GetString(PaymentTypes116, 1)
            sMode116 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode116
        Else
            RcdFound116 = 0
        End If
        PaymentTypes116.Close()
    End Sub

    ''' <summary>
    ''' Validates, raises PaymentTypesUpdating, executes, then raises PaymentTypesUpdated. A handler
    ''' that throws during PaymentTypesUpdating stops the insert before any SQL runs.
    ''' </summary>
    Private Sub InsertPaymenttypes()
        CheckExtendedTablePaymenttypes()
        AfterConfirmPaymenttypes()
        Dim cmDeklaritDefault116 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [PaymentTypes] ([PaymentTypeGUID], [PaymentType]) VALUES (?, ?)", False)
        If (cmDeklaritDefault116.IDbCommand.Parameters.Count = 0) Then
            cmDeklaritDefault116.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
            cmDeklaritDefault116.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentType", System.Data.SqlDbType.NVarChar, 50))
        End If
        ' With DuplicatedInsert in the mask, a key clash is reported through DupKey and becomes
        ' PaymentTypesDuplicateKeyException with the "noupdate" message.
        cmDeklaritDefault116.ErrorMask = (cmDeklaritDefault116.ErrorMask Or Deklarit.Data.ErrorMask.DuplicatedInsert)
        cmDeklaritDefault116.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
        cmDeklaritDefault116.SetParameter(1, rowPaymentTypes.Item("PaymentType"))
        cmDeklaritDefault116.ExecuteStmt()
        If cmDeklaritDefault116.DupKey Then
            Throw New PaymentTypesDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
        End If
        OnPaymentTypesUpdated(New PaymentTypesEventArgs(rowPaymentTypes, System.Data.StatementType.Insert))
        EndLevelPaymenttypes()
    End Sub

    Private Sub UpdatePaymenttypes()
        CheckExtendedTablePaymenttypes()
        AfterConfirmPaymenttypes()
        Dim cmDeklaritDefault116 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("UPDATE [PaymentTypes] SET [PaymentType]=?  WHERE [PaymentTypeGUID] = ?", False)
        If (cmDeklaritDefault116.IDbCommand.Parameters.Count = 0) Then
            cmDeklaritDefault116.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentType", System.Data.SqlDbType.NVarChar, 50))
            cmDeklaritDefault116.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        ' Parameters are positional: PaymentType fills the SET placeholder and the key fills the
        ' WHERE placeholder, so both lists must stay in placeholder order.
        cmDeklaritDefault116.SetParameter(0, rowPaymentTypes.Item("PaymentType"))
        cmDeklaritDefault116.SetParameterGuid(1, rowPaymentTypes.Item("PaymentTypeGUID"))
        cmDeklaritDefault116.ExecuteStmt()
        OnPaymentTypesUpdated(New PaymentTypesEventArgs(rowPaymentTypes, System.Data.StatementType.Update))
        EndLevelPaymenttypes()
    End Sub

    ''' <summary>
    ''' Forces Delete mode so the PaymentTypesUpdating event reports a delete. The ForeignKey mask
    ''' lets a blocked delete show up as ForeignKeyError, and CheckDeleteErrorsPaymenttypes then
    ''' works out which table blocked it.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = System.Data.StatementType.Delete
        AfterConfirmPaymenttypes()
        Dim cmDeklaritDefault116 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [PaymentTypes]  WHERE [PaymentTypeGUID] = ?", False)
        If (cmDeklaritDefault116.IDbCommand.Parameters.Count = 0) Then
            cmDeklaritDefault116.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmDeklaritDefault116.ErrorMask = (cmDeklaritDefault116.ErrorMask Or Deklarit.Data.ErrorMask.InvalidDelete Or Deklarit.Data.ErrorMask.ForeignKey)
        cmDeklaritDefault116.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
        cmDeklaritDefault116.ExecuteStmt()
        If cmDeklaritDefault116.ForeignKeyError Then
            CheckDeleteErrorsPaymenttypes()
        End If
        OnPaymentTypesUpdated(New PaymentTypesEventArgs(rowPaymentTypes, System.Data.StatementType.Delete))
        ' rowPaymentTypes here is the copy made by ReadRowPaymenttypes.
        rowPaymentTypes.Delete()
        sMode116 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelPaymenttypes()
        Gx_mode = sMode116
    End Sub

    ''' <summary>
    ''' Client is checked before GeneralLedger, so ClientInvalidDeleteException wins when both
    ''' tables still reference the type. Each reader is closed before its throw as well as on the
    ''' normal path. If neither query finds a row, the method returns without throwing.
    ''' </summary>
    Private Sub CheckDeleteErrorsPaymenttypes()
        Dim cmDeklaritDefault1323 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [PreferredPaymentTypeGUID] = ? ", False)
        If (cmDeklaritDefault1323.IDbCommand.Parameters.Count = 0) Then
            cmDeklaritDefault1323.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmDeklaritDefault1323.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
        Dim Clients1323 As System.Data.IDataReader = cmDeklaritDefault1323.FetchData()
        If cmDeklaritDefault1323.HasMoreRows Then
            Clients1323.Close()
            Throw New ClientInvalidDeleteException(System.String.Format(resourceManager.GetString("del"), "Client"))
        End If
        Clients1323.Close()
        Dim cmDeklaritDefault1721 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [GLPaymentTypeGUID] = ? ", False)
        If (cmDeklaritDefault1721.IDbCommand.Parameters.Count = 0) Then
            cmDeklaritDefault1721.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmDeklaritDefault1721.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
        Dim GeneralLedger1721 As System.Data.IDataReader = cmDeklaritDefault1721.FetchData()
        If cmDeklaritDefault1721.HasMoreRows Then
            GeneralLedger1721.Close()
            Throw New GeneralLedgerInvalidDeleteException(System.String.Format(resourceManager.GetString("del"), "GeneralLedger"))
        End If
        GeneralLedger1721.Close()
    End Sub

    Private Sub EndLevelPaymenttypes()
        IsModified = 0
    End Sub

    Private m_WhereString As String

    ''' <summary>
    ''' Filters on the key and keeps the same ordering as the full scan. startRow and maxRows are
    ''' applied later by LoadDataPaymenttypes, not in SQL.
    ''' </summary>
    Private Sub ScanByPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[PaymentTypeGUID] = ?"
        Dim cmStr As String = "SELECT " & m_SelectString116 & _
            "  FROM [PaymentTypes] TM1" & m_WhereString & _
            "  ORDER BY TM1.[PaymentTypeGUID] "
        cmPaymentTypesSelect3 = connDefault.GetNewCommand(cmStr, False)
        If (cmPaymentTypesSelect3.IDbCommand.Parameters.Count = 0) Then
            cmPaymentTypesSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PaymentTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmPaymentTypesSelect3.SetParameterGuid(0, rowPaymentTypes.Item("PaymentTypeGUID"))
        PaymentTypesSelect3 = cmPaymentTypesSelect3.FetchData()
        ' RcdFound116 is reset here, and ScanLoadPaymenttypes sets it to 1 only if the command
        ' reports a row.
        RcdFound116 = 0
        ScanLoadPaymenttypes()
    End Sub

    ''' <summary>
    ''' Reads the whole table ordered by key. That ordering gives FillPage its page boundaries.
    ''' </summary>
    Private Sub ScanStartPaymenttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim cmStr As String = "SELECT " & m_SelectString116 & _
            "  FROM [PaymentTypes] TM1" & m_WhereString & _
            "  ORDER BY TM1.[PaymentTypeGUID] "
        cmPaymentTypesSelect3 = connDefault.GetNewCommand(cmStr, False)
        PaymentTypesSelect3 = cmPaymentTypesSelect3.FetchData()
        RcdFound116 = 0
        ScanLoadPaymenttypes()
    End Sub

    Private Sub ScanNextPaymenttypes()
        ' Copies the Read result into HasMoreRows so ScanLoadPaymenttypes sees the end of data.
        cmPaymentTypesSelect3.HasMoreRows = PaymentTypesSelect3.Read()
        RcdFound116 = 0
        ScanLoadPaymenttypes()
    End Sub

    ''' <summary>
    ''' Advances without copying any values. It is used to pass over the rows before startRow.
    ''' </summary>
    Private Sub SkipNextPaymenttypes()
        cmPaymentTypesSelect3.HasMoreRows = PaymentTypesSelect3.Read()
        RcdFound116 = 0
        If (cmPaymentTypesSelect3.HasMoreRows = True) Then
            RcdFound116 = 1
        End If
    End Sub

    ''' <summary>
    ''' Writes into whatever row rowPaymentTypes refers to, so a new row must be created before each
    ''' call whose result is kept.
    ''' </summary>
    Private Sub ScanLoadPaymenttypes()
        Gx_mode = System.Data.StatementType.Select
        If (cmPaymentTypesSelect3.HasMoreRows = True) Then
            RcdFound116 = 1
            rowPaymentTypes.Item("PaymentTypeGUID") = dsDefault.Db.GetGuidNE(PaymentTypesSelect3, 0)
            rowPaymentTypes.Item("PaymentType") = dsDefault.Db.GetString(PaymentTypesSelect3, 1)
        End If
    End Sub

    Private Sub ScanEndPaymenttypes()
        ' Called once at the end of LoadDataPaymenttypes, however many rows were loaded.
        PaymentTypesSelect3.Close()
    End Sub
#End Region
#Region "Adapter Creation Methods"

    Private Sub AfterConfirmPaymenttypes()
        OnPaymentTypesUpdating(New PaymentTypesEventArgs(rowPaymentTypes, Gx_mode))
    End Sub

    Private Sub CreateNewRowPaymenttypes()
        rowPaymentTypes = PaymentTypesSet.PaymentTypes.NewPaymentTypesRow()
    End Sub

    ''' <summary>
    ''' Order matters: a fresh row, then the EnforceConstraints flag is saved, BeginLoadData runs,
    ''' the scan and load follow, then EndLoadData, and finally the flag is restored.
    ''' </summary>
    Private Sub LoadChildPaymenttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowPaymenttypes()
        Dim currentConstraint As Boolean = PaymentTypesSet.EnforceConstraints
        PaymentTypesSet.PaymentTypes.BeginLoadData()
        ScanStartPaymenttypes(startRow, maxRows)
        LoadDataPaymenttypes(startRow, maxRows)
        PaymentTypesSet.PaymentTypes.EndLoadData()
        PaymentTypesSet.EnforceConstraints = currentConstraint
    End Sub

    ''' <summary>
    ''' Example with five rows, startRow 2 and maxRows 3: the scan holds row 1, two skips reach row
    ''' 3, and ScanLoadPaymenttypes copies row 3. The loop then adds rows 3, 4 and 5, and the read
    ''' after row 5 fails, ending with rowCount 3.
    ''' </summary>
    Private Sub LoadDataPaymenttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim rowCount As Int32
        While ((RcdFound116 <> 0) AndAlso (startRow > 0))
            startRow = (startRow - 1)
            SkipNextPaymenttypes()
        End While
        rowCount = 0
        If (RcdFound116 <> 0) = True Then
            ScanLoadPaymenttypes()
            While ((RcdFound116 <> 0) AndAlso (rowCount <> maxRows))
                rowCount = rowCount + 1
                LoadRowPaymenttypes()
                ' A new detached row is made before advancing so the row just added is not
                ' overwritten. The row made after the last record is never added.
                CreateNewRowPaymenttypes()
                ScanNextPaymenttypes()
            End While
        End If
        If (rowCount > 0) Then
            ' At end of data RcdFound116 is 0. Setting it back to 1 when rows were added lets
            ' FillByPaymentTypeGUID report success.
            RcdFound116 = 1
        End If
        ScanEndPaymenttypes()
    End Sub

    Private Sub LoadByPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim currentConstraint As Boolean = PaymentTypesSet.EnforceConstraints
        PaymentTypesSet.PaymentTypes.BeginLoadData()
        ScanByPaymentTypeGUID(startRow, maxRows)
        LoadDataPaymenttypes(startRow, maxRows)
        PaymentTypesSet.PaymentTypes.EndLoadData()
        PaymentTypesSet.EnforceConstraints = currentConstraint
    End Sub

    Private Sub AddRowPaymenttypes()
        ' The only place where loaded rows join the table.
        PaymentTypesSet.PaymentTypes.AddPaymentTypesRow(rowPaymentTypes)
    End Sub
#End Region
#Region "Adapter Events"
    ''' <summary>
    ''' Carries the row and the statement kind to PaymentTypesUpdating and PaymentTypesUpdated
    ''' handlers. For deletes the row is the copy holding the original values.
    ''' </summary>
    Public Class PaymentTypesEventArgs
        Inherits System.EventArgs

        Public Sub New(ByVal row As PaymentTypesDataSet.PaymentTypesRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As PaymentTypesDataSet.PaymentTypesRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As PaymentTypesDataSet.PaymentTypesRow)
                m_dataRow = Value
            End Set
        End Property
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As PaymentTypesDataSet.PaymentTypesRow
    End Class

    ''' <summary>
    ''' Thrown by the key overload of Fill when no row has that key. The protected constructor lets
    ''' it be rebuilt from serialized data.
    ''' </summary>
    <System.Serializable()> _
    Public Class PaymentTypesNotFoundException
        Inherits Deklarit.DataNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.new(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.new(message, inner)
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Thrown by InsertPaymenttypes when the command reports DupKey.
    ''' </summary>
    <Serializable()> _
    Public Class PaymentTypesDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.new(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.new(message, inner)
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Thrown when a Client row still refers to the type through PreferredPaymentTypeGUID.
    ''' </summary>
    <Serializable()> Public Class ClientInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException


        ' Constructors
        Public Sub New()
            MyBase.New()
        End Sub


        Public Sub New(ByVal message As String)
            MyBase.new(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.new(message, inner)
        End Sub


        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Thrown when a GeneralLedger row still refers to the type through GLPaymentTypeGUID.
    ''' </summary>
    <Serializable()> Public Class GeneralLedgerInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException


        ' Constructors
        Public Sub New()
            MyBase.New()
        End Sub


        Public Sub New(ByVal message As String)
            MyBase.new(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.new(message, inner)
        End Sub


        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    Public Delegate Sub PaymentTypesUpdateEventHandler(ByVal sender As Object, ByVal e As PaymentTypesEventArgs)

    Public Event PaymentTypesUpdated As PaymentTypesUpdateEventHandler

    Private Sub OnPaymentTypesUpdated(ByVal e As PaymentTypesEventArgs)
        ' PaymentTypesUpdatedEvent is the backing field Visual Basic creates for the event; it is
        ' Nothing while no handler is attached.
        If (Not PaymentTypesUpdatedEvent Is Nothing) = True Then
            RaiseEvent PaymentTypesUpdated(Me, e)
        End If
    End Sub

    Public Event PaymentTypesUpdating As PaymentTypesUpdateEventHandler

    Private Sub OnPaymentTypesUpdating(ByVal e As PaymentTypesEventArgs)
        If (Not PaymentTypesUpdatingEvent Is Nothing) = True Then
            RaiseEvent PaymentTypesUpdating(Me, e)
        End If
    End Sub
#End Region
#Region "CleanUp Methods"
    Protected Sub Cleanup()
        ' Each public operation calls this in a Finally block, so the DataStore is disposed on
        ' errors too.
        dsDefault.Dispose()
    End Sub
#End Region
#Region "GeneXus Specific Methods"
    ''' <summary>
    ''' Recreated by InitializeMembers for every operation.
    ''' </summary>
    Dim dsDefault As DataStore

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Supplies table display names for exception messages.
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound116 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__PaymentTypeOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' Only an unset Transaction is read from the thread slot, so an explicit assignment takes
        ' precedence.
        If (Transaction Is Nothing) = True Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' 1 when the last scan or lookup held a record, 0 otherwise. FillByPaymentTypeGUID reads it
    ''' after Cleanup.
    ''' </summary>
    Private RcdFound116 As Short
    Private IsModified As Short
    Private scmdbuf As String
    ''' <summary>
    ''' True while Update is handling a deleted row.
    ''' </summary>
    Private _Gxremove As Boolean
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmPaymentTypesSelect1 As Deklarit.Data.ReadWriteCommand
    Private PaymentTypesSelect1 As System.Data.IDataReader
    ''' <summary>
    ''' Holds Gx_mode while it is changed and then restored.
    ''' </summary>
    Private sMode116 As System.Data.StatementType

#End Region
End Class
#End Region
End Namespace
