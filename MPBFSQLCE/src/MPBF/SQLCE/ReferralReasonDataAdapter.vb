' Rows of the ReferralReason table are moved between a typed ReferralReasonDataSet and a SQL
' Server Compact database through SQL with positional "?" parameters, run on a DataStore
' connection. Every public fill or count follows the same sequence: InitializeMembers builds a
' fresh DataStore and resets the working fields, a connection is taken for the current
' transaction, a scan opens a reader, LoadDataReferralreason copies rows into the set, and Cleanup
' disposes the store in a Finally block. The private helpers share state through fields rather
' than arguments: rowReferralReason is the row being read or written, RcdFound123 says whether the
' reader sits on a row, and Gx_mode holds the statement kind. Update walks the changed rows inside
' one transaction and sends each one to the insert, update or delete routine, raising
' ReferralReasonUpdating before each write and ReferralReasonUpdated after it.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Globalization
Imports System.Resources
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Threading
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data


Namespace MPBF.SQLCE
Public Class ReferralReasonDataAdapter
    Implements System.Data.IDataAdapter, vellaLix.MPBF.IReferralReasonDataAdapter

    ''' <summary>
    ''' Working data set that the scans write into; the public methods replace it with the caller's
    ''' set, so loaded rows land directly in that set.
    ''' </summary>
    Private ReferralReasonSet As ReferralReasonDataSet
    Private daCurrentTransaction As IDbTransaction
    'Declare Cursors, RecordSets and Buffers:
    Private rowReferralReason As ReferralReasonDataSet.ReferralReasonRow

    ''' <summary>
    ''' Created on first use by GetFillParameters and then kept, so a value set on its single GUID
    ''' parameter makes the next Fill(ReferralReasonDataSet) load only that row.
    ''' </summary>
    Dim fillDataParameters As SqlCeParameter()


    ''' <summary>
    ''' Column list shared by both scans; its order gives the ordinals 0, 1 and 2 that
    ''' ScanLoadReferralreason reads back.
    ''' </summary>
    Private ReadOnly m_SelectString123 As String = "TM1.[ReferralReasonGUID], TM1.[ReferralReasonAbbreviation], TM1.[ReferralReason]"

    Public Delegate Sub ReferralReasonUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralReasonEventArgs)

    ''' <summary>
    ''' Raised after each insert, update or delete statement has run, before the batch's changes are
    ''' accepted.
    ''' </summary>
    Public Event ReferralReasonUpdated As ReferralReasonUpdateEventHandler
    ''' <summary>
    ''' Raised before each write statement, carrying the row and the StatementType taken from
    ''' Gx_mode.
    ''' </summary>
    Public Event ReferralReasonUpdating As ReferralReasonUpdateEventHandler
    'Declare Variables:
    Dim RcdFound123 As Short
    Dim IsModified As Short
    Dim recordCount As Integer
    Dim scmdbuf As String


    Dim m_WhereString As String
    ''' <summary>
    ''' True while the row being saved was deleted in the data set; ReadRowReferralreason sets it
    ''' for each row, and Update uses it to choose Delete.
    ''' </summary>
    Dim _Gxremove As Boolean


    ''' <summary>
    ''' Recreated by every InitializeMembers call and disposed by Cleanup, so it lives for one
    ''' public call only.
    ''' </summary>
    Dim dsDefault As DataStore
    Dim resourceManager As ResourceManager
    Dim resourceManagerTables As ResourceManager
    Dim connDefault As ReadWriteConnection
    Dim cmReferralReasonSelect1 As ReadWriteCommand
    Dim ReferralReasonSelect1 As IDataReader

    Dim cmReferralReasonSelect3 As ReadWriteCommand
    Dim ReferralReasonSelect3 As IDataReader

    ''' <summary>
    ''' Statement kind of the row in progress; Delete sets it to Delete, scans set it to Select, and
    ''' AfterConfirmReferralreason passes it to the Updating event.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Dim sMode123 As System.Data.StatementType


    'Revertible Variables:
    Dim m__ReferralReasonAbbreviationOriginal As Object
    Dim m__ReferralReasonOriginal As Object


    ''' <summary>
    ''' Must run at the start of each public operation because Cleanup disposes the previous
    ''' DataStore; through Initialize it also resets the scan flags and picks up a transaction from
    ''' the thread slot.
    ''' </summary>
    Private Sub InitializeMembers()
        Me.ReferralReasonSet = New ReferralReasonDataSet
        Me.Initialize()
        Me.dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Public Property Transaction As IDbTransaction Implements IReferralReasonDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' The getter always answers Passthrough and the setter discards its value, so the adapter's
    ''' behaviour cannot be changed through this property.
    ''' </summary>
    Public Property MissingMappingAction As MissingMappingAction Implements IReferralReasonDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' In this implementation, user-provided MissionMappingActions are not supported.
        End Set
    End Property

    Public Property MissingSchemaAction As MissingSchemaAction Implements IReferralReasonDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            ' In this implementation, user-provided MissionSchemaActions are not supported by fill operations (no schema provided by dataset)
        End Set
    End Property

    ''' <summary>
    ''' Each read builds a new empty collection, so mappings added to the returned object are not
    ''' kept.
    ''' </summary>
    Public ReadOnly Property TableMappings As ITableMappingCollection Implements IReferralReasonDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Builds no schema and ignores schemaType: it returns the tables already in the set, copied
    ''' into an array whose upper bound is Count - 1. For example, two tables give an array of two,
    ''' and an empty set gives an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables As DataTable()
        dataTables = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' Both record-based overloads take the ReferralReasonGUID column and load that single row; the
    ''' cast fails if the column does not hold a Guid.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("ReferralReasonGUID"), System.Guid))
    End Function
    Public Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("ReferralReasonGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Turns a False from FillByReferralReasonGUID into ReferralReasonNotFoundException, whose
    ''' message is formatted from the "inex" resource and the table's display name. On success it
    ''' returns 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet, ByVal referralReasonGUID As Guid) As Integer Implements IReferralReasonDataAdapter.Fill
        If Not FillByReferralReasonGUID(dataSet, referralReasonGUID) Then
            Throw New ReferralReasonNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralReason")))
        Else
            Fill = 0
        End If
    End Function

    Public Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet) As Integer Implements IReferralReasonDataAdapter.Fill
        ' When a caller has set a value on the parameter from GetFillParameters, only that GUID is
        ' loaded, through the overload that throws when nothing matches. The value is parsed from
        ' its text, so text that is not a GUID fails in the Guid constructor.
        If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value().ToString))
            Return 0
        End If
        Try
            InitializeMembers()
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ReferralReasonSet = dataSet
            ' A start of 0 and a maximum of -1 mean no skip and no limit, because the fetched
            ' count starts at 0 and counts up, so it never equals -1.
            LoadChildReferralreason(0, -1)
            ' AcceptChanges marks the loaded rows Unchanged, so a following Update does not write
            ' them back as inserts.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function FillByReferralReasonGUID(ByVal dataSet As ReferralReasonDataSet, ByVal referralReasonGUID As Guid) As Boolean Implements IReferralReasonDataAdapter.FillByReferralReasonGUID
        InitializeMembers()
        Try
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ReferralReasonSet = dataSet
            ' The new row is not yet in the table; it carries the key that
            ' ScanByReferralReasonGUID binds as its parameter, and it is added only if the scan
            ' finds a match.
            Me.rowReferralReason = Me.ReferralReasonSet.ReferralReason.NewReferralReasonRow
            Me.rowReferralReason.ReferralReasonGUID = referralReasonGUID

            LoadByReferralReasonGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' RcdFound123 is 1 after the load when at least one row was fetched and 0 otherwise; for
        ' example, an unknown GUID leaves the reader empty and the method returns False.
        If RcdFound123 = 0 Then
            FillByReferralReasonGUID = False
        Else
            FillByReferralReasonGUID = True
        End If
    End Function

    ''' <summary>
    ''' An untyped DataSet gets its rows through a load into a temporary typed set followed by
    ''' Merge, which copies that set's table and rows into the caller's set; a typed set is filled
    ''' directly.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IReferralReasonDataAdapter.Fill
        Me.ReferralReasonSet = TryCast(dataSet, ReferralReasonDataSet)

        If Me.ReferralReasonSet IsNot Nothing Then
            Return Fill(Me.ReferralReasonSet)
        End If

        Me.ReferralReasonSet = New ReferralReasonDataSet
        Fill(Me.ReferralReasonSet)
        dataSet.Merge(Me.ReferralReasonSet)

        Return 0

    End Function

    ''' <summary>
    ''' Paging happens on the client: the whole table is read in GUID order, the first startRow rows
    ''' are skipped and at most maxRows are added. For example, startRow 20 and maxRows 10 load rows
    ''' 21 to 30 of that order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ReferralReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralReasonDataAdapter.FillPage
        InitializeMembers()
        Try
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ReferralReasonSet = dataSet
            LoadChildReferralreason(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts every row of the table with no filter, regardless of any fill parameter value.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IReferralReasonDataAdapter.GetRecordCount

        Dim recordCount As Integer
        ' return the number of records available with the current query
        Try
            InitializeMembers()
            recordCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

        Return recordCount
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmReferralReasonSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ReferralReason] ", False)

        ReferralReasonSelect1 = cmReferralReasonSelect1.FetchData
        ' A NULL in the first column is reported as 0.
        If ReferralReasonSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ReferralReasonSelect1.GetInt32(0)
        End If
        ReferralReasonSelect1.Close()
        Return recordCount
    End Function
    ''' <summary>
    ''' The same array instance is returned on every call, which is what lets a value set on it
    ''' reach Fill(ReferralReasonDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements vellaLix.MPBF.IReferralReasonDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            Dim pGUIDGUID As New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier)
            Me.fillDataParameters = New SqlCeParameter() {pGUIDGUID}
        End If
        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Any DataSet that is not a ReferralReasonDataSet raises ArgumentException; the return value
    ''' is 0 whatever number of rows was written.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IReferralReasonDataAdapter.Update

        InitializeMembers()

        ' A DataSet that is not a ReferralReasonDataSet gives Nothing here and is rejected below,
        ' before any transaction begins.
        Me.ReferralReasonSet = TryCast(dataSet, ReferralReasonDataSet)
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Me.ReferralReasonSet IsNot Nothing Then
            Try
                ' All statements for the batch share this transaction, so a failure on any row
                ' rolls back the rows written before it.
                Me.connDefault.BeginTransaction()
                ' The loop variable is the rowReferralReason field itself, so every helper called
                ' below works on the current row without it being passed.
                For Each rowReferralReason In Me.ReferralReasonSet.ReferralReason
                    If Helpers.IsRowChanged(rowReferralReason) Then ' row is not unchanged, or deleted
                        ReadRowReferralreason()
                        ' Added rows are inserted, rows flagged as deleted by
                        ' ReadRowReferralreason are deleted, and every other changed row is
                        ' updated.
                        If Me.rowReferralReason.RowState = DataRowState.Added Then
                            InsertReferralreason()
                        ElseIf Me._Gxremove Then
                            Delete()
                        Else
                            UpdateReferralreason()
                        End If
                    End If
                Next
                Me.connDefault.Commit()
                ' Changes are accepted only after the commit, so on failure the data set still
                ' holds its pending changes and can be saved again.
                dataSet.AcceptChanges()

            Catch e As System.Exception
                Me.connDefault.Rollback()
                Throw e
            Finally
                Cleanup()
            End Try
        Else
            ' Cleanup runs here too because InitializeMembers already created a DataStore before
            ' the type check.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0

    End Function
    Private Sub LoadRowReferralreason()
        AddRowReferralreason()
    End Sub

    ''' <summary>
    ''' Captures Gx_mode and the original values of the current row. For a deleted row it swaps in a
    ''' copy holding the original values, because the current version of a deleted DataRow cannot be
    ''' read.
    ''' </summary>
    Private Sub ReadRowReferralreason()

        Me.Gx_mode = Utils.Mode.FromRowState(Me.rowReferralReason.RowState)

        ' An Added row has no Original version, so its current values serve as the originals.
        If Me.rowReferralReason.RowState <> DataRowState.Added Then
            Me.m__ReferralReasonAbbreviationOriginal = Me.rowReferralReason("ReferralReasonAbbreviation", DataRowVersion.Original)
            Me.m__ReferralReasonOriginal = Me.rowReferralReason("ReferralReason", DataRowVersion.Original)
        Else
            Me.m__ReferralReasonAbbreviationOriginal = Me.rowReferralReason("ReferralReasonAbbreviation")
            Me.m__ReferralReasonOriginal = Me.rowReferralReason("ReferralReason")
        End If

        Me._Gxremove = IIf(Me.rowReferralReason.RowState = DataRowState.Deleted, True, False)
        If Me._Gxremove Then
            ' Delete and its helpers then read the key from this clone rather than from the
            ' deleted row.
            Me.rowReferralReason = CType(Utils.DataSetUtil.CloneOriginalDataRow(Me.rowReferralReason), ReferralReasonDataSet.ReferralReasonRow)
        End If

    End Sub

    ''' <summary>
    ''' Rejects Guid.Empty as a key before an insert or update, with a message built from the
    ''' "notnullempty" resource.
    ''' </summary>
    Private Sub CheckExtendedTableReferralreason()
        Dim empty As System.Guid = Guid.Empty
        If empty.Equals(Me.rowReferralReason.ReferralReasonGUID) Then
            Throw New EmptyNotAllowedException((String.Format(resourceManager.GetString("notnullempty"), "Referral Reason GUID")))
        End If
    End Sub

    ''' <summary>
    ''' Reads one row by key into rowReferralReason, setting RcdFound123 to 1 when it is found and 0
    ''' otherwise, and leaves Gx_mode as it was.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim Tcmdbuf As ReadWriteCommand
        Tcmdbuf = CType(Me.connDefault.GetNewCommand("SELECT [ReferralReasonGUID], [ReferralReasonAbbreviation], [ReferralReason] FROM [ReferralReason] WHERE [ReferralReasonGUID] = ? ", False), Deklarit.Data.ReadWriteCommand)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them is not given a second set; the same check appears before each statement below.
        If CType(Tcmdbuf, Command).IDbCommand.Parameters.Count = 0 Then
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
        End If
        CType(Tcmdbuf, Command).SetParameterGuid(0, Me.rowReferralReason.Item("ReferralReasonGUID"))
        Dim Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_1_1 As IDataReader
        Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_1_1 = Tcmdbuf.FetchData
        If CType(Tcmdbuf, Command).HasMoreRows Then
            Me.RcdFound123 = 1
            Me.rowReferralReason.Item("ReferralReasonGUID") = CType(Me.dsDefault.Db.GetGuidNE(Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_1_1, 0), Guid)
            Me.rowReferralReason.Item("ReferralReasonAbbreviation") = CType(Me.dsDefault.Db.GetString(Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_1_1, 1), String)
            Me.rowReferralReason.Item("ReferralReason") = CType(Me.dsDefault.Db.GetString(Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_1_1, 2), String)
            Me.sMode123 = Me.Gx_mode
            Me.Gx_mode = StatementType.Select
            Me.Gx_mode = Me.sMode123
        Else
            Me.RcdFound123 = 0
        End If
        Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_1_1.Close()
    End Sub

    ''' <summary>
    ''' The order matters: the key check, then the Updating event, then the INSERT, then the Updated
    ''' event.
    ''' </summary>
    Private Sub InsertReferralreason()
        CheckExtendedTableReferralreason()
        Me.AfterConfirmReferralreason()

        Dim Tcmdbuf As ReadWriteCommand
        Tcmdbuf = CType(Me.connDefault.GetNewCommand("INSERT INTO [ReferralReason] ([ReferralReasonGUID], [ReferralReasonAbbreviation], [ReferralReason]) VALUES (?, ?, ?)", False), Deklarit.Data.ReadWriteCommand)
        If CType(Tcmdbuf, Command).IDbCommand.Parameters.Count = 0 Then
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
            ' The sizes 10 and 100 are the parameter lengths used for the abbreviation and for the
            ' reason text.
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonAbbreviation", SqlDbType.NVarChar, 10))
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReason", SqlDbType.NVarChar, 100))
        End If
        ' With Duplicate in the mask, a key clash is reported through DupKey, which is checked
        ' below and becomes ReferralReasonDuplicateKeyException; that exception rolls back the
        ' whole Update batch.
        CType(Tcmdbuf, Command).ErrorMask = CType(CType(Tcmdbuf, Command).ErrorMask Or ErrorMask.Duplicate, Deklarit.Data.ErrorMask)
        CType(Tcmdbuf, Command).SetParameterGuid(0, Me.rowReferralReason.Item("ReferralReasonGUID"))
        CType(Tcmdbuf, Command).SetParameter(1, Me.rowReferralReason.Item("ReferralReasonAbbreviation"))
        CType(Tcmdbuf, Command).SetParameter(2, Me.rowReferralReason.Item("ReferralReason"))
        Tcmdbuf.ExecuteStmt()
        If Tcmdbuf.DupKey Then
            Throw New ReferralReasonDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        OnReferralReasonUpdated(New ReferralReasonEventArgs(rowReferralReason, StatementType.Insert))

        Me.EndLevelReferralreason()
    End Sub

    ''' <summary>
    ''' The key itself is never changed here; it is only the WHERE value, bound last to match the
    ''' third placeholder.
    ''' </summary>
    Private Sub UpdateReferralreason()
        CheckExtendedTableReferralreason()
        Me.AfterConfirmReferralreason()

        Dim Tcmdbuf As ReadWriteCommand
        Tcmdbuf = CType(Me.connDefault.GetNewCommand("UPDATE [ReferralReason] SET [ReferralReasonAbbreviation]=?, [ReferralReason]=?  WHERE [ReferralReasonGUID] = ?", False), Deklarit.Data.ReadWriteCommand)
        If CType(Tcmdbuf, Command).IDbCommand.Parameters.Count = 0 Then
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonAbbreviation", SqlDbType.NVarChar, 10))
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReason", SqlDbType.NVarChar, 100))
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
        End If

        ' Parameter indices follow the placeholder order in the SQL text, not the column order in
        ' the table.
        CType(Tcmdbuf, Command).SetParameter(0, Me.rowReferralReason.Item("ReferralReasonAbbreviation"))
        CType(Tcmdbuf, Command).SetParameter(1, Me.rowReferralReason.Item("ReferralReason"))
        CType(Tcmdbuf, Command).SetParameterGuid(2, Me.rowReferralReason.Item("ReferralReasonGUID"))
        Tcmdbuf.ExecuteStmt()

        OnReferralReasonUpdated(New ReferralReasonEventArgs(rowReferralReason, StatementType.Update))
        Me.EndLevelReferralreason()
    End Sub

    ''' <summary>
    ''' Runs for rows flagged as deleted, with rowReferralReason already replaced by the clone of
    ''' its original values.
    ''' </summary>
    Private Sub Delete()

        ' Set before the Updating event so handlers see Delete rather than the mode read from the
        ' row state.
        Me.Gx_mode = StatementType.Delete

        Me.AfterConfirmReferralreason()

        Dim Tcmdbuf As ReadWriteCommand
        Tcmdbuf = CType(Me.connDefault.GetNewCommand("DELETE FROM [ReferralReason]  WHERE [ReferralReasonGUID] = ?", False), Deklarit.Data.ReadWriteCommand)
        If CType(Tcmdbuf, Command).IDbCommand.Parameters.Count = 0 Then
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
        End If
        ' The ForeignKey flag makes a delete blocked by a referencing row set ForeignKeyError
        ' instead of raising a provider error.
        CType(Tcmdbuf, Command).ErrorMask = CType(CType(Tcmdbuf, Command).ErrorMask Or Deklarit.Data.ErrorMask.Restrict Or Deklarit.Data.ErrorMask.ForeignKey, Deklarit.Data.ErrorMask)
        CType(Tcmdbuf, Command).SetParameterGuid(0, Me.rowReferralReason.Item("ReferralReasonGUID"))
        Tcmdbuf.ExecuteStmt()
        ' When a referencing row blocks the delete, the Referral check below turns that into
        ' ReferralInvalidDeleteException. If that check finds no referencing row, the method
        ' carries on as if the delete had succeeded.
        If Tcmdbuf.ForeignKeyError Then
            Me.CheckDeleteErrorsReferralreason()
        End If

        OnReferralReasonUpdated(New ReferralReasonEventArgs(rowReferralReason, StatementType.Delete))
        ' Marks the in-memory row deleted, after the database delete and the Updated event.
        Me.rowReferralReason.Delete()

        sMode123 = Me.Gx_mode
        Me.Gx_mode = StatementType.Delete
        Me.EndLevelReferralreason()
        Me.Gx_mode = sMode123

    End Sub

    ''' <summary>
    ''' Looks for any Referral row that points at this reason's GUID. One match is enough to abort
    ''' with a message from the "del" resource, and the reader is closed before the throw.
    ''' </summary>
    Private Sub CheckDeleteErrorsReferralreason()
        Dim Tcmdbuf As ReadWriteCommand
        Tcmdbuf = CType(Me.connDefault.GetNewCommand("SELECT [ReferralGUID] FROM [Referral] WHERE [ReferralReasonGUID] = ? ", False), Deklarit.Data.ReadWriteCommand)
        If CType(Tcmdbuf, Command).IDbCommand.Parameters.Count = 0 Then
            CType(Tcmdbuf, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
        End If
        CType(Tcmdbuf, Command).SetParameterGuid(0, Me.rowReferralReason.Item("ReferralReasonGUID"))
        Dim Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_27_1 As IDataReader
        Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_27_1 = Tcmdbuf.FetchData
        If CType(Tcmdbuf, Command).HasMoreRows Then
            Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_27_1.Close()
            Throw New ReferralInvalidDeleteException((String.Format(resourceManager.GetString("del"), "Referral")))
        End If
        Tcmdbuf_DVelop_Database_DBMS_MSSQLSERVER_DefaultDataSet_27_1.Close()
    End Sub

    Private Sub EndLevelReferralreason()
        Me.IsModified = 0
    End Sub


#Region "Scroller"


    ''' <summary>
    ''' startRow and maxRows are not used in the SQL; paging is left to LoadDataReferralreason.
    ''' </summary>
    Private Sub ScanByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ReferralReasonGUID] = ?"
        Dim scmdbuf As String = _
        "SELECT " + m_SelectString123 + "  FROM [ReferralReason] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralReasonGUID] "
        cmReferralReasonSelect3 = CType(Me.connDefault.GetNewCommand(scmdbuf, False), Deklarit.Data.ReadWriteCommand)
        If CType(cmReferralReasonSelect3, Command).IDbCommand.Parameters.Count = 0 Then
            CType(cmReferralReasonSelect3, Command).IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
        End If
        ' The key comes from rowReferralReason, so the caller must create that row and set its
        ' GUID first.
        CType(cmReferralReasonSelect3, Command).SetParameterGuid(0, Me.rowReferralReason.Item("ReferralReasonGUID"))
        Me.ReferralReasonSelect3 = cmReferralReasonSelect3.FetchData
        RcdFound123 = 0
        ScanLoadReferralreason()
    End Sub

    Private Sub ScanStartReferralreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim scmdbuf As String = _
        "SELECT " + m_SelectString123 + "  FROM [ReferralReason] TM1" + m_WhereString + "  ORDER BY TM1.[ReferralReasonGUID] "
        cmReferralReasonSelect3 = CType(Me.connDefault.GetNewCommand(scmdbuf, False), Deklarit.Data.ReadWriteCommand)
        ' ScanLoadReferralreason checks HasMoreRows right after FetchData, with no Read in
        ' between, so the first row is examined as soon as the reader opens.
        Me.ReferralReasonSelect3 = cmReferralReasonSelect3.FetchData
        RcdFound123 = 0
        ScanLoadReferralreason()
    End Sub

    ''' <summary>
    ''' Advances the reader and copies the new row into rowReferralReason; at the end of the results
    ''' RcdFound123 stays 0.
    ''' </summary>
    Private Sub ScanNextReferralreason()
        CType(cmReferralReasonSelect3, Command).HasMoreRows = ReferralReasonSelect3.Read
        RcdFound123 = 0
        ScanLoadReferralreason()
    End Sub

    ''' <summary>
    ''' Advances past one row without copying it, which is how rows before startRow are skipped;
    ''' RcdFound123 then reports whether a row is current.
    ''' </summary>
    Private Sub SkipNextReferralreason()
        CType(cmReferralReasonSelect3, Command).HasMoreRows = ReferralReasonSelect3.Read
        RcdFound123 = 0
        If CType(cmReferralReasonSelect3, Command).HasMoreRows Then
            RcdFound123 = 1
        End If
    End Sub

    ''' <summary>
    ''' The column ordinals 0 to 2 follow m_SelectString123; nothing is copied once the reader is
    ''' past its last row.
    ''' </summary>
    Private Sub ScanLoadReferralreason()
        Me.Gx_mode = StatementType.Select
        If CType(cmReferralReasonSelect3, Command).HasMoreRows Then
            RcdFound123 = 1
            Me.rowReferralReason.Item("ReferralReasonGUID") = CType(Me.dsDefault.Db.GetGuidNE(Me.ReferralReasonSelect3, 0), Guid)
            Me.rowReferralReason.Item("ReferralReasonAbbreviation") = CType(Me.dsDefault.Db.GetString(Me.ReferralReasonSelect3, 1), String)
            Me.rowReferralReason.Item("ReferralReason") = CType(Me.dsDefault.Db.GetString(Me.ReferralReasonSelect3, 2), String)
        End If
    End Sub

    Private Sub ScanEndReferralreason()
        Me.ReferralReasonSelect3.Close()
    End Sub

#End Region ' Scroller

    ''' <summary>
    ''' Raises ReferralReasonUpdating for the current row with the mode in Gx_mode. An exception
    ''' from a handler stops the write and, inside Update, rolls back the batch.
    ''' </summary>
    Private Sub AfterConfirmReferralreason()
        OnReferralReasonUpdating(New ReferralReasonEventArgs(rowReferralReason, Gx_mode))
    End Sub

    Private Sub CreateNewRowReferralreason()
        Me.rowReferralReason = Me.ReferralReasonSet.ReferralReason.NewReferralReasonRow
    End Sub

    ''' <summary>
    ''' A fresh row must exist before the scan, because ScanStartReferralreason already copies the
    ''' first result into it.
    ''' </summary>
    Private Sub LoadChildReferralreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowReferralreason()

        ' BeginLoadData suspends notifications, index maintenance and constraints until
        ' EndLoadData; the EnforceConstraints flag is saved before the load and restored after it.
        Dim savedConstraint As Boolean = ReferralReasonSet.EnforceConstraints
        Me.ReferralReasonSet.ReferralReason.BeginLoadData()

        Me.ScanStartReferralreason(startRow, maxRows)
        Me.LoadDataReferralreason(startRow, maxRows)
        Me.ReferralReasonSet.ReferralReason.EndLoadData()
        ReferralReasonSet.EnforceConstraints = savedConstraint
    End Sub

    ''' <summary>
    ''' Worked case with rows A to E, startRow 2 and maxRows 2: two skips leave the reader on C,
    ''' then C and D are added and the loop stops at two rows. A maxRows of -1 loads to the end, and
    ''' a startRow past the end adds nothing.
    ''' </summary>
    Private Sub LoadDataReferralreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' skip any rows before start
        While Me.RcdFound123 <> 0 AndAlso startRow > 0
            SkipNextReferralreason()
            startRow = startRow - 1
        End While

        Dim rowsFetched As Integer = 0

        If Me.RcdFound123 <> 0 Then
            ' Copies the current row again; this is needed after skipping because
            ' SkipNextReferralreason moves the reader without copying.
            ScanLoadReferralreason()
            While Me.RcdFound123 <> 0 AndAlso Not rowsFetched = maxRows
                rowsFetched = rowsFetched + 1
                ' The filled row is added to the table, then replaced by a new empty row that
                ' ScanNextReferralreason fills; the last new row, created when the reader runs
                ' out, is never added.
                LoadRowReferralreason()
                CreateNewRowReferralreason()
                ScanNextReferralreason()
            End While
        End If
        ' The loop exits with RcdFound123 at 0 when the reader runs out, so it is set back to 1 to
        ' tell callers that rows were loaded.
        If rowsFetched > 0 Then
            Me.RcdFound123 = 1
        End If

        ' Closes the reader even when no row matched.
        ScanEndReferralreason()

    End Sub

    Private Sub LoadByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim savedConstraint As Boolean = ReferralReasonSet.EnforceConstraints
        Me.ReferralReasonSet.ReferralReason.BeginLoadData()

        ScanByReferralReasonGUID(startRow, maxRows)
        Me.LoadDataReferralreason(startRow, maxRows)

        Me.ReferralReasonSet.ReferralReason.EndLoadData()
        ReferralReasonSet.EnforceConstraints = savedConstraint
    End Sub

    Private Sub AddRowReferralreason()
        ReferralReasonSet.ReferralReason.AddReferralReasonRow(Me.rowReferralReason)
    End Sub

    Private Sub OnReferralReasonUpdated(ByVal e As ReferralReasonEventArgs)
        RaiseEvent ReferralReasonUpdated(Me, e)
    End Sub

    Private Sub OnReferralReasonUpdating(ByVal e As ReferralReasonEventArgs)
        RaiseEvent ReferralReasonUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' The adapter builds new args for each event and does not read Row back, so replacing it in a
    ''' handler does not change what is written.
    ''' </summary>
    Public Class ReferralReasonEventArgs
        Inherits System.EventArgs

        Dim m_statementType As StatementType
        Private m_dataRow As ReferralReasonDataSet.ReferralReasonRow
        Public Sub New(ByVal row As ReferralReasonDataSet.ReferralReasonRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As ReferralReasonDataSet.ReferralReasonRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ReferralReasonDataSet.ReferralReasonRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Thrown by the GUID Fill overload when no row matches; like the two classes below, it carries
    ''' the serialization constructor that Serializable exceptions need.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralReasonNotFoundException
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
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by InsertReferralreason when the key already exists in the table.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralReasonDuplicateKeyException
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
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown by CheckDeleteErrorsReferralreason when Referral rows still use the reason being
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
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

#Region "Destructors"

    ''' <summary>
    ''' Disposes the DataStore created by InitializeMembers; every public method calls this in
    ''' Finally, so each later call must run InitializeMembers again before it touches the store.
    ''' </summary>
    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub


#End Region ' Destructors

    Private Sub Initialize()
        Me.resourceManager = Utils.ResourceManager.Instance
        ' Table display names come from the "Tables" resource of the executing assembly and are
        ' used in the not-found message.
        resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly)


        RcdFound123 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__ReferralReasonAbbreviationOriginal = New Object
        m__ReferralReasonOriginal = New Object
        IsModified = 0

        m_WhereString = ""
        ' A transaction assigned by the caller takes priority; otherwise the one stored in the
        ' thread's named slot, if any, is used, so work started inside that transaction joins it.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub
End Class
End Namespace
