' Loads a client's address rows from SQL Server into the Address table of an InvoicePrint3DataSet,
' joining in the address type, postcode, suburb, state ID and state region. Callers may set Filter
' and Order, then call Fill or FillPage with a client GUID. Those methods reset per-call state
' with Initialize, open a connection under the current transaction, rebuild the ORDER BY text and
' hand off to executePrivate, which composes the SELECT, skips rows and copies the rest into
' accepted rows. The GUID of each fill or count is kept in the fill-parameter array so that the
' overloads without a GUID can reuse it.
Imports Deklarit.Data
Imports DeKlaritLibrary
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Resources

Namespace MPBF.SQL
''' <summary>
''' Implements IDataAdapter for reading only: the mapping and schema members return fixed values,
''' Update throws, and the typed Fill and FillPage overloads do the querying.
''' </summary>
Public Class InvoicePrint3DataAdapter
    Implements System.Data.IDataAdapter, IInvoicePrint3DataAdapter

    ''' <summary>
    ''' Typed data set of the current fill; executePrivate and AddRowAddress write into its Address
    ''' table, so every fill sets it before executePrivate runs.
    ''' </summary>
    Private InvoicePrint3Set As InvoicePrint3DataSet
    ''' <summary>
    ''' Transaction the connection is opened under; when it is left Nothing, Initialize takes one
    ''' from the thread's named transaction slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Raw filter text as last assigned through Filter; the queries use filterString, which
    ''' QueryHelper derives from this value.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' OrderAttribute items in priority order that GetOrderString turns into the ORDER BY clause;
    ''' the constructor seeds it with ClientGUID ascending.
    ''' </summary>
    Private orderArray As System.Collections.ArrayList
    ''' <summary>
    ''' Single-element parameter array whose Value remembers the last client GUID passed to a fill
    ''' or count; the GUID-less Fill and FillPage overloads read it back.
    ''' </summary>
    Private fillDataParameters() As SqlParameter
    Private rowAddress As InvoicePrint3DataSet.AddressRow
    Private m_RecordCount As Integer
    Private m_StateID As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private m__ClientGUIDIsNull As Boolean
    Private m__PostcodeGUIDIsNull As Boolean
    Private m__AddressTypeGUIDIsNull As Boolean
    Private m__AddressGUIDIsNull As Boolean
    Private m__AddressLine1IsNull As Boolean
    Private m__AddressLine2IsNull As Boolean
    Private m__AddressTypeIsNull As Boolean
    Private m__PostcodeIsNull As Boolean
    Private m__SuburbIsNull As Boolean
    Private m__StateIDIsNull As Boolean
    Private m__StateRegionIsNull As Boolean
    Private m_AddressLine1 As String
    Private m_AddressLine2 As String
    Private m_AddressType As String
    Private m_Postcode As String
    Private m_Suburb As String
    Private m_StateRegion As String
    Private AV8ClientG As System.Guid
    Private m_ClientGUID As System.Guid
    Private m_PostcodeGUID As System.Guid
    Private m_AddressTypeGUID As System.Guid
    Private m_AddressGUID As System.Guid
    ''' <summary>
    ''' Built once per adapter; Cleanup disposes it at the end of every fill and count.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmAddressSelect1 As ReadWriteCommand
    Private AddressSelect1 As IDataReader
    Private cmAddressSelect2 As ReadWriteCommand
    Private AddressSelect2 As IDataReader
    ''' <summary>
    ''' Qualified column names indexed by Attribute value, so their order must match the enum:
    ''' Attribute.Suburb (8) maps to "T3.[Suburb]". T1 to T4 are the aliases for Address,
    ''' AddressType, Postcode and StateRegion in the joins of both queries.
    ''' </summary>
    Private Shared attributeNames() As String = {"T1.[ClientGUID]", "T1.[PostcodeGUID]", "T1.[AddressTypeGUID]", "T1.[AddressGUID]", "T1.[AddressLine1]", "T1.[AddressLine2]", "T2.[AddressType]", "T3.[Postcode]", "T3.[Suburb]", "T3.[StateID]", "T4.[StateRegion]"}

    ''' <summary>
    ''' Creates the SQL Server data store from the configured connection string and transaction slot
    ''' name, seeds the default ClientGUID ascending order, and computes both order strings from it.
    ''' </summary>
    Public Sub New()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Address()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' The getter always reports Passthrough and the setter discards its value.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' The getter always reports Ignore; assignments have no effect.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' Each read builds a new empty collection, so mappings added to it are not retained.
            Dim mappings As New System.Data.Common.DataTableMappingCollection()
            Return mappings
        End Get
    End Property

    ''' <summary>
    ''' Runs no query and ignores schemaType: it returns the tables already in dataSet as an array.
    ''' </summary>
    Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' With no tables the upper bound is -1, which gives an empty array.
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(dataTables, 0)

        Return dataTables
    End Function

    Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' Writing back is not supported; every call throws InvalidOperationException.
        Throw New InvalidOperationException
    End Function

    Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        ' Creates the single @ClientGUID parameter on first use, with no value set; later calls
        ' return the same array, so a Value stored on it persists.
        If fillDataParameters Is Nothing Then
            Dim param1 As New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier)

            Me.fillDataParameters = New SqlParameter() {param1}
        End If

        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Writes the GUID into the first fill parameter, creating the array first if needed, so a
    ''' later Fill or FillPage without a GUID reuses it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientGUID As System.Guid)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If

        fillDataParameters(0).Value = clientGUID
    End Sub

    ''' <summary>
    ''' Fills every matching address for the client. Order strings are rebuilt here because Order
    ''' may have been replaced since construction. executePrivate gets startRow 0 and maxRows -1,
    ''' which means no row limit. Cleanup runs in Finally even when the query fails. The result is
    ''' always 0, not a row count.
    ''' </summary>
    Overridable Function Fill(ByVal dataSet As InvoicePrint3DataSet, ByVal clientGUID As System.Guid) As Integer Implements IInvoicePrint3DataAdapter.Fill
        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.InvoicePrint3Set = dataSet
            SetFillParameters(clientGUID)
            ' executePrivate binds this field, not the stored fill parameter, to the query.
            AV8ClientG = clientGUID

            ' Ordering of the resultset
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged form of Fill with the same setup: executePrivate skips startRow rows and copies at
    ''' most maxRows. It returns 0 however many rows were read.
    ''' </summary>
    Overridable Function FillPage(ByVal dataSet As InvoicePrint3DataSet, _
    ByVal clientGUID As System.Guid, _
    ByVal startRow As Integer, _
    ByVal maxRows As Integer) As Integer Implements IInvoicePrint3DataAdapter.FillPage

        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


            Me.InvoicePrint3Set = dataSet
            SetFillParameters(clientGUID)

            AV8ClientG = clientGUID

            'Ordering
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts the client's rows over the same joins and Filter condition.
    ''' </summary>
    Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IInvoicePrint3DataAdapter.GetRecordCount
        Try
            SetFillParameters(clientGUID)
            Return GetInternalRecordCount(clientGUID)
        Finally

            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Runs a COUNT(*) over the same three inner joins and WHERE text that executePrivate uses,
    ''' without ORDER BY. The count therefore matches an unpaged Fill for the same client and
    ''' Filter.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' This local shadows the field of the same name, so a count leaves the field's value
        ' untouched.
        Dim m_WhereString As String
        ' filterString sits between WHERE and the client test. While Filter has never been set it
        ' is Nothing, which VB concatenates as an empty string.
        m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT COUNT(*) " & _
            "FROM ((([Address] T1 " & _
            "INNER JOIN [AddressType] T2 ON T2.[AddressTypeGUID] = T1.[AddressTypeGUID]) " & _
            "INNER JOIN [Postcode] T3 ON T3.[PostcodeGUID] = T1.[PostcodeGUID]) " & _
            "INNER JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & _
            m_WhereString & "  "

        cmAddressSelect1 = CType(connDefault.GetNewCommand(scmdbuf, False), ReadWriteCommand)

        ' Adds @ClientGUID only when the command has no parameters, so SetParameter(0, ...) below
        ' always has a slot.
        If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAddressSelect1.SetParameter(0, clientGUID)

        ' AllowNoRows is OR-ed into the command's existing mask, keeping any flags already set.
        cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or ErrorMask.AllowNoRows

        AddressSelect1 = cmAddressSelect1.FetchData()
        ' A database NULL in the count column is reported as 0.
        If AddressSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = AddressSelect1.GetInt32(0)
        End If
        AddressSelect1.Close()

        Return m_RecordCount
    End Function


    ''' <summary>
    ''' A genuine InvoicePrint3DataSet is filled directly through the stored-GUID overload. Any
    ''' other DataSet gets a temporary typed set, filled the same way and merged into it. Both paths
    ''' need the fill-parameter array, created by an earlier fill, count or GetFillParameters call.
    ''' </summary>
    Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IInvoicePrint3DataAdapter.Fill
        Me.InvoicePrint3Set = TryCast(dataSet, InvoicePrint3DataSet)

        If Not Me.InvoicePrint3Set Is Nothing Then
            Return Fill(InvoicePrint3Set)
        Else
            Me.InvoicePrint3Set = New InvoicePrint3DataSet()

            Fill(Me.InvoicePrint3Set)
            dataSet.Merge(Me.InvoicePrint3Set)

            Return 0
        End If


    End Function

    ''' <summary>
    ''' Same dispatch as the untyped Fill, forwarding startRow and maxRows to the stored-GUID paged
    ''' overload.
    ''' </summary>
    Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint3DataAdapter.FillPage
        Me.InvoicePrint3Set = TryCast(dataSet, InvoicePrint3DataSet)

        If Not Me.InvoicePrint3Set Is Nothing Then
            Return FillPage(Me.InvoicePrint3Set, startRow, maxRows)
        Else
            Me.InvoicePrint3Set = New InvoicePrint3DataSet
            FillPage(Me.InvoicePrint3Set, startRow, maxRows)
            dataSet.Merge(InvoicePrint3Set)

            Return 0
        End If

    End Function


   
    ''' <summary>
    ''' Reuses the GUID kept in the first fill parameter, rebuilding a Guid from its string form. It
    ''' throws ArgumentException when no parameter array exists yet.
    ''' </summary>
    Overridable Function Fill(ByVal dataSet As InvoicePrint3DataSet) As Integer Implements IInvoicePrint3DataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException
        End If

        Return 0

    End Function


    ''' <summary>
    ''' Paged counterpart of the stored-GUID Fill, with the same ArgumentException rule.
    ''' </summary>
    Overridable Function FillPage(ByVal dataSet As InvoicePrint3DataSet, _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer Implements IInvoicePrint3DataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Uses connDefault, which the calling fill must already have opened, and writes into
    ''' InvoicePrint3Set. readRows starts at 0 and only grows, so maxRows -1 is never reached and
    ''' reading continues to the end; maxRows 0 copies nothing.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = @ClientGUID"
        Dim readRows As Integer

        ' Column positions must match the ordinals read below, 0 ClientGUID through 10
        ' StateRegion, which is also the order of attributeNames. The inner joins drop any address
        ' without a matching address type, postcode, or state for that postcode.
        scmdbuf = "SELECT T1.[ClientGUID], T1.[PostcodeGUID], T1.[AddressTypeGUID], T1.[AddressGUID], T1.[AddressLine1], " & _
            "T1.[AddressLine2], T2.[AddressType], T3.[Postcode], T3.[Suburb], T3.[StateID], T4.[StateRegion] " & _
            "FROM ((([Address] T1 " & _
            "INNER JOIN [AddressType] T2 ON T2.[AddressTypeGUID] = T1.[AddressTypeGUID]) " & _
            "INNER JOIN [Postcode] T3 ON T3.[PostcodeGUID] = T1.[PostcodeGUID]) " & _
            "INNER JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & _
            m_WhereString & " " & orderString & "  "
        cmAddressSelect2 = connDefault.GetNewCommand(scmdbuf, False)

        If cmAddressSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect2.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If

        ' Binds AV8ClientG, set by the calling Fill or FillPage.
        cmAddressSelect2.SetParameter(0, AV8ClientG)
        cmAddressSelect2.ErrorMask = cmAddressSelect2.ErrorMask Or ErrorMask.AllowNoRows

        AddressSelect2 = cmAddressSelect2.FetchData()

        ' Skips rows by advancing the reader. With startRow 20 and maxRows 10, twenty Read calls
        ' are spent here; the copy loop then takes up to ten rows and stops earlier once
        ' HasMoreRows turns False.
        Do While cmAddressSelect2.HasMoreRows AndAlso startRow > 0
            startRow -= 1
            cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
        Loop

        readRows = 0
        Do While cmAddressSelect2.HasMoreRows AndAlso readRows <> maxRows
            ' Each helper reads one ordinal and reports a database NULL through the flag argument;
            ' that flag later decides whether the column receives DBNull.
            m_ClientGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 0, m__ClientGUIDIsNull)
            m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 1, m__PostcodeGUIDIsNull)
            m_AddressTypeGUID = dsDefault.Db.GetGuid(AddressSelect2, 2, m__AddressTypeGUIDIsNull)
            m_AddressGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 3, m__AddressGUIDIsNull)
            m_AddressLine1 = dsDefault.Db.GetString(AddressSelect2, 4, m__AddressLine1IsNull)
            m_AddressLine2 = dsDefault.Db.GetString(AddressSelect2, 5, m__AddressLine2IsNull)
            m_AddressType = dsDefault.Db.GetString(AddressSelect2, 6, m__AddressTypeIsNull)
            m_Postcode = dsDefault.Db.GetString(AddressSelect2, 7, m__PostcodeIsNull)
            m_Suburb = dsDefault.Db.GetString(AddressSelect2, 8, m__SuburbIsNull)
            m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 9, m__StateIDIsNull)
            m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 10, m__StateRegionIsNull)
            m_AddressType = dsDefault.Db.GetString(AddressSelect2, 6, m__AddressTypeIsNull)
            m_Postcode = dsDefault.Db.GetString(AddressSelect2, 7, m__PostcodeIsNull)
            m_Suburb = dsDefault.Db.GetString(AddressSelect2, 8, m__SuburbIsNull)
            m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 9, m__StateIDIsNull)
            m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 10, m__StateRegionIsNull)

            ' The new row stays detached until AddRowAddress attaches it. Each column gets DBNull
            ' when its flag was set and the read value otherwise.
            rowAddress = InvoicePrint3Set.Address.NewAddressRow()
            rowAddress("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowAddress("PostcodeGUID") = IIf(m__PostcodeGUIDIsNull, Convert.DBNull, m_PostcodeGUID)
            rowAddress("AddressTypeGUID") = IIf(m__AddressTypeGUIDIsNull, Convert.DBNull, m_AddressTypeGUID)
            rowAddress("AddressGUID") = IIf(m__AddressGUIDIsNull, Convert.DBNull, m_AddressGUID)
            rowAddress("AddressLine1") = IIf(m__AddressLine1IsNull, Convert.DBNull, m_AddressLine1)
            rowAddress("AddressLine2") = IIf(m__AddressLine2IsNull, Convert.DBNull, m_AddressLine2)
            rowAddress("AddressType") = IIf(m__AddressTypeIsNull, Convert.DBNull, m_AddressType)
            rowAddress("Postcode") = IIf(m__PostcodeIsNull, Convert.DBNull, m_Postcode)
            rowAddress("Suburb") = IIf(m__SuburbIsNull, Convert.DBNull, m_Suburb)
            rowAddress("StateID") = IIf(m__StateIDIsNull, Convert.DBNull, m_StateID)
            rowAddress("StateRegion") = IIf(m__StateRegionIsNull, Convert.DBNull, m_StateRegion)
            AddRowAddress()

            readRows += 1
            cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
        Loop

        AddressSelect2.Close()
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Attaches the row to the Address table, then accepts it so it ends in the Unchanged state
    ''' rather than Added.
    ''' </summary>
    Private Sub AddRowAddress()
        InvoicePrint3Set.Address.AddAddressRow(rowAddress)
        rowAddress.AcceptChanges()
    End Sub



    ' Ordering of the resultset

    Shadows Property Order() As System.Collections.ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' ListOrder must not be Nothing. An item whose ascending flag equals AscendingOrder is emitted
    ''' plain, and any other item gets DESC. Example: ClientGUID ascending then Postcode descending,
    ''' called with True, gives " ORDER BY  T1.[ClientGUID],  T3.[Postcode] DESC"; called with
    ''' False, the DESC moves to ClientGUID instead. An empty list gives an empty string.
    ''' </summary>
    Shared Function GetOrderString( _
    ByVal ListOrder As System.Collections.ArrayList, _
        ByVal AscendingOrder As Boolean) As String
    
        Dim Order As String = ""
        Dim SeparatorString As String = ""

        If ListOrder.Count > 0 Then
            SeparatorString = " ORDER BY "
        End If
        For Each orderAttribute As InvoicePrint3DataAdapter.OrderAttribute In ListOrder

            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                Order = Order & SeparatorString & " " & orderAttribute.OrderAttributeString

            Else
                Order = Order & SeparatorString & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            ' After the first item the prefix becomes a comma, so ORDER BY appears only once.
            SeparatorString = ", "

        Next

        Return Order
    End Function


    ' Filtering of the resultset

    Shadows Property Filter() As String Implements IInvoicePrint3DataAdapter.Filter

        Get
            Return Me.filterCondition

        End Get

        Set(ByVal Value As String)

            ' Stores the raw condition and recomputes filterString; the next fill or count places
            ' that text directly after WHERE.
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property

    ''' <summary>
    ''' Default order set by the constructor: ClientGUID ascending, index 0 of attributeNames.
    ''' </summary>
    Private Sub Init_order_Address()
        'Initialise the orderPropertyArray when using the autogenerated Constructor (Ordering on the ClientGUID in ascending order)
        Order = New ArrayList
        Order.Add(New InvoicePrint3DataAdapter.OrderAttribute(InvoicePrint3DataAdapter.Attribute.ClientGUID, True))


    End Sub

    Shared Function GetAttributeName(ByVal attribute As InvoicePrint3DataAdapter.Attribute) As String
        ' Resolves the column by the enum's integer value.
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Resets every per-query and per-row field before a fill and loads the resource managers. Only
    ''' when no transaction is set does it read the thread's named data slot, and that slot may
    ''' itself hold Nothing.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8ClientG = System.Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__PostcodeGUIDIsNull = False
        m_PostcodeGUID = System.Guid.Empty
        m__AddressTypeGUIDIsNull = False
        m_AddressTypeGUID = System.Guid.Empty
        m__AddressGUIDIsNull = False
        m_AddressGUID = System.Guid.Empty
        m__AddressLine1IsNull = False
        m_AddressLine1 = ""
        m__AddressLine2IsNull = False
        m_AddressLine2 = ""
        m__AddressTypeIsNull = False
        m_AddressType = ""
        m__PostcodeIsNull = False
        m_Postcode = ""
        m__SuburbIsNull = False
        m_Suburb = ""
        m__StateIDIsNull = False
        m_StateID = 0
        m__StateRegionIsNull = False
        m_StateRegion = ""
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' One ORDER BY entry: its attribute, its direction, and the qualified column resolved from
    ''' attributeNames at construction.
    ''' </summary>
    Class OrderAttribute
        
        'Represents an Attribute that can be used for ordering the Resultset

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        ''' <summary>
        ''' The single-argument form defaults to ascending.
        ''' </summary>
        Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Values index attributeNames and match the reader ordinals in executePrivate, so they must
    ''' stay 0 to 10 in this order.
    ''' </summary>
    Enum Attribute As Integer
        ClientGUID = 0
        PostcodeGUID = 1
        AddressTypeGUID = 2
        AddressGUID = 3
        AddressLine1 = 4
        AddressLine2 = 5
        AddressType = 6
        Postcode = 7
        Suburb = 8
        StateID = 9
        StateRegion = 10
    End Enum

End Class
End Namespace
