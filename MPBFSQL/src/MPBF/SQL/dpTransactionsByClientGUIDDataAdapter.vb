' Loads the general-ledger rows of one client, joined to the Client table for FriendlyClientID,
' into the GeneralLedger table of a typed dataset, either whole or one page at a time, and can
' count those rows. Callers may set Filter, Order and Transaction first. Each fill then resets the
' per-row scratch fields in Initialize and opens a connection. executePrivate builds a SELECT from
' attributeNames, the filter fragment, the client condition and the ORDER BY text, then copies
' each reader row into a new dataset row. The client GUID is kept both in a shared parameter array
' and in AV8ClientG, so the overloads without a GUID only work after one has been supplied.
' Writing back is refused: Update throws.
Imports System.Resources

Imports Deklarit.Data

Imports System.Data.Common
Imports System.Data.SqlClient


Namespace MPBF.SQL
''' <summary>
''' A read-only IDataAdapter over the client's ledger query; a fill, count or cleanup works on the
''' member fields below, so one instance should not run two of them at once.
''' </summary>
Public Class dpTransactionsByClientGUIDDataAdapter
    Implements System.Data.IDataAdapter, IdpTransactionsByClientGUIDDataAdapter

#Region " Class Member Declarations "
    ''' <summary>
    ''' Target dataset of the current fill; it is set by each fill overload and read by
    ''' executePrivate and AddRowGeneralledger.
    ''' </summary>
    Private dpTransactionsByClientGUIDSet As dpTransactionsByClientGUIDDataSet
    ''' <summary>
    ''' Transaction passed when a connection is requested; if it is still Nothing when Initialize
    ''' runs, it is taken from the thread's named data slot and then kept for later calls.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' filterCondition holds the text given to Filter; filterString is the SQL fragment derived
    ''' from it, placed straight after WHERE and before the client condition.
    ''' </summary>
    Private filterCondition, filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text produced by GetOrderString from orderArray; it is recomputed at the start of
    ''' every fill, so Order changes made after construction take effect.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private fillDataParameters() As SqlParameter

    ''' <summary>
    ''' Row being assembled in executePrivate; it is only attached to the dataset by
    ''' AddRowGeneralledger.
    ''' </summary>
    Private rowGeneralLedger As dpTransactionsByClientGUIDDataSet.GeneralLedgerRow

    Private m_RecordCount As Integer

    ''' <summary>
    ''' Scratch values for the current reader row, one per selected column, each paired with an
    ''' IsNull flag below; Initialize resets them before every fill.
    ''' </summary>
    Private m_GLTransactionTypeID As Integer
    Private m_GLEntryCreatedBy As Integer
    Private m_GLLocationID As Integer
    Private m_GLPractitionerID As Integer
    Private m_GLID As Integer
    Private m_GLPaidByClientEntryTypeID As Integer
    Private m_InvoiceStatus As Integer
    Private m_GLAmount As Decimal
    Private scmdbuf As String
    Private m_WhereString As String

    Private m_GLTransactionDateTime As DateTime
    Private m_GLPaymentBankedDate As DateTime

    ''' <summary>
    ''' When a flag is True after a read, the matching column was NULL and DBNull is stored instead
    ''' of the scratch value.
    ''' </summary>
    Private m__GLGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__GLTransactionDateTimeIsNull As Boolean
    Private m__GLTransactionTypeIDIsNull As Boolean
    Private m__GLAmountIsNull As Boolean
    Private m__GLPaymentTypeGUIDIsNull As Boolean
    Private m__GLEntryCreatedByIsNull As Boolean
    Private m__GLLocationIDIsNull As Boolean
    Private m__GLPractitionerIDIsNull As Boolean
    Private m__GLTransactionNotesIsNull As Boolean
    Private m__GLPaymentBankedIsNull As Boolean
    Private m_GLPaymentBanked As Boolean
    Private m__GLPaymentBankedDateIsNull As Boolean
    Private m__GLIDIsNull As Boolean
    Private m__GLPaidByClientEntryTypeIDIsNull As Boolean
    Private m__InvoicePrintedIsNull As Boolean
    Private m_InvoicePrinted As Boolean
    Private m__InvoiceStatusIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m_GLTransactionNotes As String
    Private m_FriendlyClientID As String


    Private AV8ClientG As Guid
    Private m_GLGUID As Guid
    Private m_ClientGUID As Guid
    Private m_GLPaymentTypeGUID As Guid
    ''' <summary>
    ''' Built once in the constructor; it supplies connections and the typed reader helpers, and
    ''' Cleanup disposes it.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Command and reader for the COUNT query; the second pair below serves the row query.
    ''' </summary>
    Private cmGeneralLedgerSelect1 As ReadWriteCommand
    Private GeneralLedgerSelect1 As System.Data.IDataReader

    Private cmGeneralLedgerSelect2 As ReadWriteCommand
    Private GeneralLedgerSelect2 As System.Data.IDataReader

#End Region

    ' Define an enumerator and Array to hold and reference Properties by Attribute #
    Public Enum Attribute As Integer
        ''' <summary>
        ''' The values 0 to 16 index attributeNames and equal the column ordinals read in
        ''' executePrivate, so adding or reordering a member means changing all three together.
        ''' </summary>
        GLGUID
        ClientGUID
        GLTransactionDateTime
        GLTransactionTypeID
        GLAmount
        GLPaymentTypeGUID
        GLEntryCreatedBy
        GLLocationID
        GLPractitionerID
        GLTransactionNotes
        GLPaymentBanked
        GLPaymentBankedDate
        GLID
        GLPaidByClientEntryTypeID
        InvoicePrinted
        InvoiceStatus
        FriendlyClientID
    End Enum

    ''' <summary>
    ''' T1 is the GeneralLedger alias and T2 the Client alias in the FROM clause; the position of
    ''' each entry must match its Attribute value.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {
    "T1.[GLGUID]" _
    , "T1.[ClientGUID]" _
    , "T1.[GLTransactionDateTime]" _
    , "T1.[GLTransactionTypeID]" _
    , "T1.[GLAmount]" _
    , "T1.[GLPaymentTypeGUID]" _
    , "T1.[GLEntryCreatedBy]" _
    , "T1.[GLLocationID]" _
    , "T1.[GLPractitionerID]" _
    , "T1.[GLTransactionNotes]" _
    , "T1.[GLPaymentBanked]" _
    , "T1.[GLPaymentBankedDate]" _
    , "T1.[GLID]" _
    , "T1.[GLPaidByClientEntryTypeID]" _
    , "T1.[InvoicePrinted]" _
    , "T1.[InvoiceStatus]" _
    , "T2.[FriendlyClientID]" _
    }

#Region " OrderAttribute Class "
    ''' <summary>
    ''' One ORDER BY term: the attribute, its direction and its column text.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As dpTransactionsByClientGUIDDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As dpTransactionsByClientGUIDDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is resolved once, here, from the attribute's index into
            ' attributeNames.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As dpTransactionsByClientGUIDDataAdapter.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
        ' The store pairs the SQL Server handler with the configured connection string and the
        ' thread slot name that Initialize later reads the ambient transaction from.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' Default order is GLTransactionDateTime descending, so orderString becomes " ORDER BY
        ' T1.[GLTransactionDateTime] DESC" and reverseOrderString the same text without DESC.
        Init_order_Generalledger()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
#End Region

#Region " Properties "
    Public Property [Transaction]() As IDbTransaction

        Get
            [Transaction] = daCurrentTransaction
            Exit Property
        End Get

        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set

    End Property

    Public Property [Order]() As ArrayList

        Get
            [Order] = orderArray
            Exit Property
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set

    End Property

    ''' <summary>
    ''' With AscendingOrder True, each term keeps its own direction; with False, every direction is
    ''' flipped, because DESC is added exactly when a term's flag differs from AscendingOrder. Every
    ''' item in ListOrder must be an OrderAttribute.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderAttribute As OrderAttribute
        Dim retval, sep As String

        retval = ""
        sep = ""
        ' An empty list yields an empty string, so the query then carries no ORDER BY at all.
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If

        For Each OrderAttribute In ListOrder
            If (OrderAttribute.OrderAttributeAscending = AscendingOrder) Then
                retval = retval & sep & " " & OrderAttribute.OrderAttributeString
            Else
                retval = retval & sep & " " & OrderAttribute.OrderAttributeString & " DESC"
            End If
            ' Only the first term gets the ORDER BY prefix; each later term is joined by a comma.
            sep = ", "
        Next

        Return retval
    End Function

    ''' <summary>
    ''' These getters return fixed values, and the setters discard whatever is assigned.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            'Take no action
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            'Take no action
        End Set
    End Property

    ''' <summary>
    ''' A new, empty collection is returned on each read, so mappings added to it are not kept and
    ''' play no part in filling.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Dim mappings As ITableMappingCollection
            Dim tmc As New DataTableMappingCollection
            mappings = tmc
            Return mappings
        End Get
    End Property

    ''' <summary>
    ''' Returns the dataset's existing tables unchanged, ignoring schemaType; for a dataset with no
    ''' tables the array has length zero.
    ''' </summary>
    Public Overridable Overloads Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
        Dim arrTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(arrTables, 0)
        FillSchema = arrTables
    End Function

    ''' <summary>
    ''' This adapter only reads; any attempt to write back raises InvalidOperationException.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
        Throw New System.InvalidOperationException()
    End Function

    Public Overridable Overloads Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            Dim currentParamCl As New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier)
            Me.fillDataParameters = New SqlParameter() {currentParamCl}
        End If
        Return Me.fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal clientGUID As System.Guid)
        If Me.fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        ' Slot 0 is the only parameter; creating the array first keeps this from failing on a
        ' fresh instance.
        Me.fillDataParameters(0).Value = clientGUID
    End Sub

#End Region

#Region " Filling by Client "
    ''' <summary>
    ''' Loads every matching row. Initialize must run first, since it clears AV8ClientG; the GUID is
    ''' then stored for executePrivate and in the parameter array, and Cleanup runs even if the
    ''' query throws.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpTransactionsByClientGUIDDataSet, ByVal clientGUID As System.Guid) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpTransactionsByClientGUIDSet = dataSet
            SetFillParameters(clientGUID)

            AV8ClientG = clientGUID

            ' Recomputed here so that an Order list replaced or edited since construction shapes
            ' this query.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' startRow 0 skips nothing, and maxRows -1 never equals the row counter, so every row
            ' is read.
            Call executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' The result is 0 on every path, whatever number of rows was loaded.
        Return 0 ' In PB there is no value to return
    End Function

    ''' <summary>
    ''' Same as Fill, but the reader first skips startRow rows and then loads at most maxRows rows;
    ''' for example, startRow 20 and maxRows 10 load rows 21 to 30 in the current order.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As dpTransactionsByClientGUIDDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.FillPage
        ' Before executing SQL: Initialize class!
        ' After execute SQL: Cleanup class!
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpTransactionsByClientGUIDSet = dataSet
            SetFillParameters(clientGUID)

            AV8ClientG = clientGUID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            Call executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0 ' In PB there is no value to return
    End Function
#End Region

#Region " GetRecordCount "
    ''' <summary>
    ''' Counts the rows a fill with the same GUID and Filter would load; Order is irrelevant here.
    ''' Cleanup disposes the data store whether or not the count succeeds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.GetRecordCount
        Try
            SetFillParameters(clientGUID)
            Return GetInternalRecordCount(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' This count uses Filter and the client condition, as Fill does.
        Dim attributeClientGUID As String = " WHERE " & filterString & "  " & attributeNames(Attribute.ClientGUID) & " = @ClientGUID"
        ' Same FROM and WHERE as executePrivate with no ORDER BY, so the count matches the rows
        ' Fill would load.
        scmdbuf = "SELECT COUNT(*) FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & attributeClientGUID & "  "

        cmGeneralLedgerSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' @ClientGUID does not get a duplicate.
        If (cmGeneralLedgerSelect1.IDbCommand.Parameters.Count = 0) Then
            cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGeneralLedgerSelect1.SetParameter(0, clientGUID)
        cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or CType(1, ErrorMask)

        GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()

        ' Column 0 is read without calling Read, so this relies on FetchData having already
        ' positioned the reader on the single result row; a NULL count is reported as 0.
        If (GeneralLedgerSelect1.IsDBNull(0)) Then
            m_RecordCount = 0
        Else
            m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
        End If
        GeneralLedgerSelect1.Close()

        Return m_RecordCount
    End Function
#End Region

    ' This routine is here to acommodate use by other Data Objects. In some cases the DO will be
    ' filling from more than one DA. In this case they cast the DA as a base DA class and in which
    ' case calling the overloaded fill works fine and calls the overload with no unique parameters. Disregard.
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.Fill, System.Data.IDataAdapter.Fill
        ' A typed dataset is passed on to the typed overload; any other dataset is filled through
        ' a new typed dataset that is then merged into it.
        dpTransactionsByClientGUIDSet = TryCast(dataSet, dpTransactionsByClientGUIDDataSet)
        ' A typed dataset is filled directly with the GUID stored in the parameter array.
        If Not dpTransactionsByClientGUIDSet Is Nothing Then
            Return Fill(dpTransactionsByClientGUIDSet)
        Else
            ' Any other dataset receives the rows by Merge from a temporary typed dataset, and
            ' this path returns 0.
            dpTransactionsByClientGUIDSet = New dpTransactionsByClientGUIDDataSet
            Fill(dpTransactionsByClientGUIDSet)
            dataSet.Merge(dpTransactionsByClientGUIDSet)
            Return 0
        End If
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.FillPage
        dpTransactionsByClientGUIDSet = TryCast(dataSet, dpTransactionsByClientGUIDDataSet)
        ' Same dispatch as the untyped Fill above, passing the page bounds through.
        If Not dpTransactionsByClientGUIDSet Is Nothing Then
            Return FillPage(dpTransactionsByClientGUIDSet, startRow, maxRows)
        Else
            dpTransactionsByClientGUIDSet = New dpTransactionsByClientGUIDDataSet
            FillPage(dpTransactionsByClientGUIDSet, startRow, maxRows)
            dataSet.Merge(dpTransactionsByClientGUIDSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Uses the GUID from the last SetFillParameters or from a Value set through GetFillParameters;
    ''' if the parameter array was never created, ArgumentException is thrown.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpTransactionsByClientGUIDDataSet) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            ' The stored value is turned back into a Guid by parsing its string form.
            Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As dpTransactionsByClientGUIDDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByClientGUIDDataAdapter.FillPage
        ' Paging counterpart of the Fill above, with the same requirement for a stored GUID.
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ' Execute SQL Statement with DB Access Connection (Fill):
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' The shared WHERE is saved in m_WhereString; the SELECT that follows lists the 17 columns
        ' in Attribute order, so the reader ordinals 0 to 16 below match the enum.
        m_WhereString = " WHERE " & filterString & "  " & attributeNames(Attribute.ClientGUID) & " = @ClientGUID"

        ' Prepare
        ' Execute
        scmdbuf = "SELECT " _
        & attributeNames(Attribute.GLGUID) _
        & ", " & attributeNames(Attribute.ClientGUID) _
        & ", " & attributeNames(Attribute.GLTransactionDateTime) _
        & ", " & attributeNames(Attribute.GLTransactionTypeID) _
        & ", " & attributeNames(Attribute.GLAmount) _
        & ", " & attributeNames(Attribute.GLPaymentTypeGUID) _
        & ", " & attributeNames(Attribute.GLEntryCreatedBy) _
        & ", " & attributeNames(Attribute.GLLocationID) _
        & ", " & attributeNames(Attribute.GLPractitionerID) _
        & ", " & attributeNames(Attribute.GLTransactionNotes) _
        & ", " & attributeNames(Attribute.GLPaymentBanked) _
        & ", " & attributeNames(Attribute.GLPaymentBankedDate) _
        & ", " & attributeNames(Attribute.GLID) _
        & ", " & attributeNames(Attribute.GLPaidByClientEntryTypeID) _
        & ", " & attributeNames(Attribute.InvoicePrinted) _
        & ", " & attributeNames(Attribute.InvoiceStatus) _
        & ", " & attributeNames(Attribute.FriendlyClientID) _
        & " FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "

        ' Parameter setup mirrors GetInternalRecordCount; the value bound is AV8ClientG, set by
        ' the calling fill.
        cmGeneralLedgerSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        If (cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0) Then
            cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGeneralLedgerSelect2.SetParameter(0, AV8ClientG)
        cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or CType(1, ErrorMask)

        ' The loop below reads fields before any Read call, so FetchData leaves the reader on the
        ' first row and sets HasMoreRows to show whether one exists.
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()
        ' Paging is done on the client side by reading past rows: with startRow 3, three Read
        ' calls run and the fourth row becomes current, unless the rows run out first.
        While (cmGeneralLedgerSelect2.HasMoreRows And startRow > 0)
            startRow = startRow - 1
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
        End While

        Dim rowNumber As Integer = 0
        ' maxRows 0 loads nothing, and any negative value never matches rowNumber, so the loop
        ' stops only when the rows run out.
        Do While (cmGeneralLedgerSelect2.HasMoreRows) AndAlso (rowNumber <> maxRows)
            ' Structure Cursor
            m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 1, m__ClientGUIDIsNull)
            m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 2, m__GLTransactionDateTimeIsNull)
            m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 3, m__GLTransactionTypeIDIsNull)
            m_GLAmount = dsDefault.Db.GetDecimal(GeneralLedgerSelect2, 4, m__GLAmountIsNull)
            m_GLPaymentTypeGUID = dsDefault.Db.GetGuid(GeneralLedgerSelect2, 5, m__GLPaymentTypeGUIDIsNull)
            m_GLEntryCreatedBy = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 6, m__GLEntryCreatedByIsNull)
            m_GLLocationID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 7, m__GLLocationIDIsNull)
            m_GLPractitionerID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 8, m__GLPractitionerIDIsNull)
            m_GLTransactionNotes = dsDefault.Db.GetStringNE(GeneralLedgerSelect2, 9, m__GLTransactionNotesIsNull)
            m_GLPaymentBanked = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect2, 10, m__GLPaymentBankedIsNull)
            m_GLPaymentBankedDate = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 11, m__GLPaymentBankedDateIsNull)
            m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 12, m__GLIDIsNull)
            m_GLPaidByClientEntryTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 13, m__GLPaidByClientEntryTypeIDIsNull)
            m_InvoicePrinted = dsDefault.Db.GetBoolean(GeneralLedgerSelect2, 14, m__InvoicePrintedIsNull)
            m_InvoiceStatus = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 15, m__InvoiceStatusIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(GeneralLedgerSelect2, 16, m__FriendlyClientIDIsNull)

            ' The new row takes the table's schema but stays detached until AddRowGeneralledger.
            rowGeneralLedger = dpTransactionsByClientGUIDSet.GeneralLedger.NewGeneralLedgerRow()

            ' A NULL column becomes DBNull in the row; otherwise the scratch value read above is
            ' stored.
            rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, DBNull.Value, m_GLGUID)
            rowGeneralLedger("ClientGUID") = IIf(m__ClientGUIDIsNull, DBNull.Value, m_ClientGUID)
            rowGeneralLedger("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, DBNull.Value, CType(m_GLTransactionDateTime, DateTime))
            rowGeneralLedger("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, DBNull.Value, m_GLTransactionTypeID)
            rowGeneralLedger("GLAmount") = IIf(m__GLAmountIsNull, DBNull.Value, m_GLAmount)
            rowGeneralLedger("GLPaymentTypeGUID") = IIf(m__GLPaymentTypeGUIDIsNull, DBNull.Value, m_GLPaymentTypeGUID)
            rowGeneralLedger("GLEntryCreatedBy") = IIf(m__GLEntryCreatedByIsNull, DBNull.Value, m_GLEntryCreatedBy)
            rowGeneralLedger("GLLocationID") = IIf(m__GLLocationIDIsNull, DBNull.Value, CType(m_GLLocationID, Integer))
            rowGeneralLedger("GLPractitionerID") = IIf(m__GLPractitionerIDIsNull, DBNull.Value, CType(m_GLPractitionerID, Integer))
            rowGeneralLedger("GLTransactionNotes") = IIf(m__GLTransactionNotesIsNull, DBNull.Value, m_GLTransactionNotes)
            rowGeneralLedger("GLPaymentBanked") = IIf(m__GLPaymentBankedIsNull, DBNull.Value, m_GLPaymentBanked)
            rowGeneralLedger("GLPaymentBankedDate") = IIf(m__GLPaymentBankedDateIsNull, DBNull.Value, CType(m_GLPaymentBankedDate, DateTime))
            rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, DBNull.Value, CType(m_GLID, Integer))
            rowGeneralLedger("GLPaidByClientEntryTypeID") = IIf(m__GLPaidByClientEntryTypeIDIsNull, DBNull.Value, m_GLPaidByClientEntryTypeID)
            rowGeneralLedger("InvoicePrinted") = IIf(m__InvoicePrintedIsNull, DBNull.Value, m_InvoicePrinted)
            rowGeneralLedger("InvoiceStatus") = IIf(m__InvoiceStatusIsNull, DBNull.Value, m_InvoiceStatus)
            rowGeneralLedger("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, DBNull.Value, m_FriendlyClientID)

            AddRowGeneralledger()

            rowNumber = rowNumber + 1


            ' Advancing here updates HasMoreRows, which both ends the loop and guards the next
            ' iteration's reads.
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()

        Loop

        ' The reader is closed before Cleanup disposes the data store.
        GeneralLedgerSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the data store; it runs at the end of executePrivate and again in the Finally
    ''' blocks of the public methods.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


#Region " Store Row in Dataset "
    ''' <summary>
    ''' AcceptChanges marks each loaded row Unchanged, so after a fill the dataset shows no pending
    ''' changes for these rows.
    ''' </summary>
    Private Sub AddRowGeneralledger()
        dpTransactionsByClientGUIDSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
        rowGeneralLedger.AcceptChanges()
    End Sub
#End Region

#Region " Accept Filter and Order "
    ''' <summary>
    ''' The getter returns the text as it was given; only the setter derives the SQL fragment.
    ''' </summary>
    Public Property [Filter]() As String Implements IdpTransactionsByClientGUIDDataAdapter.Filter

        Get
            [Filter] = filterCondition
            Exit Property
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            ' The fragment is derived once, on assignment, and spliced into the WHERE of both the
            ' count query and the row query.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set

    End Property

    ''' <summary>
    ''' Sets the default order of newest transaction first; assigning Order replaces this list.
    ''' </summary>
    Private Sub Init_order_Generalledger()
        orderArray = New ArrayList

        orderArray.Add(
                New dpTransactionsByClientGUIDDataAdapter.OrderAttribute(Attribute.GLTransactionDateTime, False)
        )
    End Sub

    ''' <summary>
    ''' Exposes the column text for an attribute; for example, Attribute.FriendlyClientID gives
    ''' "T2.[FriendlyClientID]", the Client side of the join.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

    ' Assign any initial values to member variables
    Private Sub Initialize()
        ' Resource managers are fetched on each fill; the "Tables" resources come from this
        ' assembly.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        resourceManagerTables = New System.Resources.ResourceManager("Tables", executingAssembly)
        ' Clearing every scratch value and flag keeps values from an earlier fill from reaching
        ' the rows of this one.
        AV8ClientG = Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__GLGUIDIsNull = False
        m_GLGUID = Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__GLTransactionDateTimeIsNull = False
        m_GLTransactionDateTime = Date.MinValue
        m__GLTransactionTypeIDIsNull = False
        m_GLTransactionTypeID = 0
        m__GLAmountIsNull = False
        m_GLAmount = 0
        m__GLPaymentTypeGUIDIsNull = False
        m_GLPaymentTypeGUID = Guid.Empty
        m__GLEntryCreatedByIsNull = False
        m_GLEntryCreatedBy = 0
        m__GLLocationIDIsNull = False
        m_GLLocationID = 0
        m__GLPractitionerIDIsNull = False
        m_GLPractitionerID = 0
        m__GLTransactionNotesIsNull = False
        m_GLTransactionNotes = ""
        m__GLPaymentBankedIsNull = False
        m_GLPaymentBanked = False
        m__GLPaymentBankedDateIsNull = False
        m_GLPaymentBankedDate = Date.MinValue
        m__GLIDIsNull = False
        m_GLID = 0
        m__GLPaidByClientEntryTypeIDIsNull = False
        m_GLPaidByClientEntryTypeID = 0
        m__InvoicePrintedIsNull = False
        m_InvoicePrinted = False
        m__InvoiceStatusIsNull = False
        m_InvoiceStatus = 0
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""

        ' An explicitly set Transaction wins; otherwise a transaction stored in the thread's named
        ' slot is adopted, so queries on this thread can run inside it.
        If [Transaction] Is Nothing Then
            [Transaction] = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

End Class
End Namespace
