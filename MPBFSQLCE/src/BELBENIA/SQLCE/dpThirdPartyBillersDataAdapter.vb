' Fills the typed dpThirdPartyBillersDataSet with Client rows whose ClientEntryTypeID is 3,
' narrowed by an optional caller filter and sorted by the Order list; it is a read-only adapter
' whose Update throws. Fill and FillPage both reset the per-row scratch fields, obtain a
' connection in the current transaction, rebuild the order strings and call executePrivate.
' executePrivate skips and limits rows, copies each one into a new ClientRow with two derived name
' columns, and adds and accepts it. GetRecordCount runs a COUNT over the same WHERE clause. Every
' entry point ends by disposing the shared DataStore through Cleanup.
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE
'<summary>
'Stronger DataSet typed definition
'</summary>
Public Class dpThirdPartyBillersDataAdapter
    Implements IDataAdapter, IdpThirdPartyBillersDataAdapter

#Region "Declarations"
    ''' <summary>
    ''' Target set for the current fill; executePrivate adds its rows to this set's Client table.
    ''' </summary>
    Private dpThirdPartyBillersSet As dpThirdPartyBillersDataSet
    ''' <summary>
    ''' Passed to each GetReadWriteConnection call; if Nothing, Initialize fills it from the
    ''' thread's transaction slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Stays Nothing until GetFillParameters, which stores an empty array here.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter() = Nothing
    Private rowClient As dpThirdPartyBillersDataSet.ClientRow

    ''' <summary>
    ''' These fields hold the values of the row currently being read; Initialize resets them and
    ''' executePrivate overwrites them for each row.
    ''' </summary>
    Private m_RecordCount, m_ClientEntryTypeID As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Each flag is set by the matching dsDefault.Db getter when the column is NULL, and decides
    ''' whether DBNull is written into the row.
    ''' </summary>
    Private m__ClientGUIDIsNull, m__FirstNameIsNull, m__LastNameIsNull, m__PreferredPaymentTypeGUIDIsNull, m__ClientEntryTypeIDIsNull, m__NotesIsNull As Boolean
    Private m_Notes, m_FirstName, m_LastName As String
    ''' <summary>
    ''' Derived display names, built from the trimmed first and last names.
    ''' </summary>
    Private m_ClientLastFirstName, m_ClientFirstLastName As String
    Private m_ClientGUID, m_PreferredPaymentTypeGUID As Guid

    Private dsDefault As DataStore
    Private m_ResourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

#Region "Command objects"
    ''' <summary>
    ''' Command and reader pair 1 serves the COUNT query; pair 2 serves the row query.
    ''' </summary>
    Private cmClientSelect1 As ReadWriteCommand
    Private ClientSelect1 As IDataReader
    Private cmClientSelect2 As ReadWriteCommand
    Private ClientSelect2 As IDataReader
#End Region
#End Region

    '<summary>
    'The list of the table attributes
    '</summary>
    Private Shared attributeNames() As String = _
        {"[ClientGUID]", "[FirstName]", "[LastName]", "[PreferredPaymentTypeGUID]", "[ClientEntryTypeID]", "[Notes]"}

    ''' <summary>
    ''' Each member's numeric value indexes attributeNames, so the two must keep the same order.
    ''' </summary>
    Enum Attribute
        ClientGUID
        FirstName
        LastName
        PreferredPaymentTypeGUID
        ClientEntryTypeID
        Notes
    End Enum

    ' The class for the the table's orders
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' The bracketed column name is taken from attributeNames at construction, ready for
        ''' GetOrderString.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

    End Class

    ''' <summary>
    ''' The DataStore is created once here; Fill, FillPage and GetRecordCount each dispose it
    ''' through Cleanup when they finish.
    ''' </summary>
    Public Sub New()
        ' Setup the implicit Deklarit.Data.DataStore from Default
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Client()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#Region "Transaction Management"
    ' Gets or sets the Transaction in the Data Adapter
    Public Property Transaction() As IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property
#End Region

    '<summary>
    'This method sets the order
    '</summary>
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    '<summary>
    'This method associate a order list to the corresponding string: " ORDER BY ..."
    '</summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Str As String = ""
        Dim StrList As String = ""
        Dim Or_att As OrderAttribute
        If ListOrder.Count > 0 Then
            StrList = " ORDER BY "
        End If

        For Each Or_att In ListOrder
            If Or_att.OrderAttributeAscending = AscendingOrder Then
                Str = Str & StrList & " " & Or_att.OrderAttributeString
            Else
                Str = Str & StrList & " " & Or_att.OrderAttributeString & " " & "DESC"
            End If
            StrList = ", "
        Next
        Return Str
    End Function

#Region "Not Implemented"
    ' Gets how missing tables and columns should be handled.
    ' This DataAdapter ignores missing tables and columns.
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' Passthrough: the set's names are used as they are, and the setter ignores any value.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' ignored
        End Set
    End Property

    ' Gets how missing schema information should be handled.
    ' This DataAdapter ignores missing schema information.
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            ' ignored
        End Set
    End Property

    ' Returns the (empty) collection of table mapping.
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each read, so mappings added to it are never
            ' kept.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ' Examines the SELECT statement and adds new tables to the given DataSet.
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' dont support FillSchema
        ' instead, make a dummy relation with the given column names
        Dim newtables(dataSet.Tables.Count - 1) As DataTable
        ' No schema is read from the database; the caller gets copies of the set's existing table
        ' references.
        dataSet.Tables.CopyTo(newtables, 0)
        Return newtables
    End Function

    ' Do not support Update method
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IdpThirdPartyBillersDataAdapter.Update
        ' The adapter is read-only, so any call fails.
        Throw New InvalidOperationException()
    End Function
#End Region

#Region "Fill Method"
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' An upper bound of -1 creates a zero-length array, since the query takes no parameters.
        If Me.fillDataParameters Is Nothing Then
            Me.fillDataParameters = New SqlCeParameter(-1) {}
        End If
        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' A typed set is filled directly. Any other DataSet receives a new typed set through Merge,
    ''' and this path returns 0.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpThirdPartyBillersDataAdapter.Fill
        Me.dpThirdPartyBillersSet = TryCast(dataSet, dpThirdPartyBillersDataSet)

        If Not Me.dpThirdPartyBillersSet Is Nothing Then
            ' The argument's static type is dpThirdPartyBillersDataSet, so this calls the typed
            ' overload rather than recursing.
            Return Fill(Me.dpThirdPartyBillersSet)
        Else
            Me.dpThirdPartyBillersSet = New dpThirdPartyBillersDataSet()
            Fill(Me.dpThirdPartyBillersSet)
            dataSet.Merge(Me.dpThirdPartyBillersSet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpThirdPartyBillersDataAdapter.FillPage
        Me.dpThirdPartyBillersSet = TryCast(dataSet, dpThirdPartyBillersDataSet)

        If Not Me.dpThirdPartyBillersSet Is Nothing Then
            Return FillPage(Me.dpThirdPartyBillersSet, startRow, maxRows)
        Else
            Me.dpThirdPartyBillersSet = New dpThirdPartyBillersDataSet()
            FillPage(Me.dpThirdPartyBillersSet, startRow, maxRows)
            dataSet.Merge(Me.dpThirdPartyBillersSet)
            Return 0
        End If
    End Function

    '<summary>
    'This method returns record corresponding to the filter condition.
    '</summary>
    Public Overridable Function Fill(ByVal dataSet As dpThirdPartyBillersDataSet) As Integer Implements IdpThirdPartyBillersDataAdapter.Fill
        ' Initialize must run before the connection is requested, because it may set Transaction
        ' from the thread slot.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Me.dpThirdPartyBillersSet = dataSet
            rowClient = Me.dpThirdPartyBillersSet.Client.NewClientRow
            ' Recomputed on each call, so Order changes made after construction take effect.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' Starting at row 0 with maxRows -1 reads everything, since rowCount only counts up
            ' from 0 and never equals -1.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' Returns 0 in every case, not the number of rows added.
        Return 0
    End Function

    '<summary>
    ' This method returns record corresponding to the filter condition.
    '</summary>
    Public Overridable Function FillPage(ByVal dataSet As dpThirdPartyBillersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpThirdPartyBillersDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Me.dpThirdPartyBillersSet = dataSet
            rowClient = Me.dpThirdPartyBillersSet.Client.NewClientRow
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' Example: startRow 20 with maxRows 10 skips 20 rows, then adds at most the next 10.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    '<summary>
    'Returns the number of records matching given condition
    '</summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpThirdPartyBillersDataAdapter.GetRecordCount
        Try
            ' The count uses the fixed [ClientEntryTypeID] = 3 condition and Filter, as Fill does.
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Uses filterString as last set through Filter; if Filter was never set, the Nothing string
    ''' joins as empty, leaving "WHERE   [ClientEntryTypeID] = 3".
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Dim StrWhere As String
        StrWhere = " WHERE " & filterString & "  [ClientEntryTypeID] = 3"
        scmdbuf = "SELECT COUNT(*) FROM [Client]" & StrWhere & "  "
        cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or CType(1, ErrorMask)
        ClientSelect1 = cmClientSelect1.FetchData()
        ' A NULL count is reported as 0.
        If ClientSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ClientSelect1.GetInt32(0)
        End If
        ClientSelect1.Close()
        Return m_RecordCount
    End Function

    ' This private procedure does the work of Fill().
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The text returned by QueryHelper.AddFilterString goes straight in front of the fixed
        ' condition, so the fixed condition always stays in the WHERE clause.
        m_WhereString = " WHERE " & filterString & "  [ClientEntryTypeID] = 3"
        scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [PreferredPaymentTypeGUID], [ClientEntryTypeID], [Notes] FROM [Client]" & m_WhereString & " " & orderString & "  "
        cmClientSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or CType(1, ErrorMask)
        ClientSelect2 = cmClientSelect2.FetchData()
        ' Each skip step advances the reader once and stops early if rows run out, so a startRow
        ' past the end adds nothing.
        While cmClientSelect2.HasMoreRows AndAlso startRow > 0
            startRow = startRow - 1
            cmClientSelect2.HasMoreRows = ClientSelect2.Read()
        End While
        Dim rowCount As Integer = 0
        ' A negative maxRows is never reached, so the page has no limit.
        While cmClientSelect2.HasMoreRows AndAlso Not (rowCount = maxRows)
            Me.m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
            ' First and last names lose trailing spaces before use, and the trimmed values go into
            ' both the row and the derived names; Notes is stored untrimmed.
            m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull).TrimEnd(" ")
            m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull).TrimEnd(" ")
            Me.m_PreferredPaymentTypeGUID = dsDefault.Db.GetGuid(ClientSelect2, 3, m__PreferredPaymentTypeGUIDIsNull)
            Me.m_ClientEntryTypeID = dsDefault.Db.GetInt32(ClientSelect2, 4, m__ClientEntryTypeIDIsNull)
            m_Notes = dsDefault.Db.GetString(ClientSelect2, 5, m__NotesIsNull)
            ' Example: first name "Ann", last name "Lee" gives "Lee, Ann" here and "Ann Lee" on
            ' the next line; a NULL name contributes whatever the getter returned.
            m_ClientLastFirstName = m_LastName & ", " & m_FirstName
            m_ClientFirstLastName = m_FirstName & " " & m_LastName
            ' A fresh row is needed for each record, since a DataRow can be added to a table only
            ' once.
            rowClient = Me.dpThirdPartyBillersSet.Client.NewClientRow
            ' IIf evaluates both branches, and the NULL flag alone chooses DBNull or the read
            ' value.
            rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, Me.m_ClientGUID)
            rowClient("FirstName") = IIf(m__FirstNameIsNull, Convert.DBNull, Me.m_FirstName)
            rowClient("LastName") = IIf(m__LastNameIsNull, Convert.DBNull, Me.m_LastName)

            rowClient.ClientFirstLastName = m_ClientFirstLastName
            rowClient.ClientLastFirstName = m_ClientLastFirstName

            rowClient("PreferredPaymentTypeGUID") = IIf(m__PreferredPaymentTypeGUIDIsNull, Convert.DBNull, Me.m_PreferredPaymentTypeGUID)
            rowClient("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull, Convert.DBNull, Me.m_ClientEntryTypeID)
            rowClient("Notes") = IIf(m__NotesIsNull, Convert.DBNull, Me.m_Notes)

            ' Adds the row and accepts it, so filled rows carry no pending insert state.
            AddRowClient()
            rowCount = rowCount + 1
            cmClientSelect2.HasMoreRows = ClientSelect2.Read()
        End While
        ClientSelect2.Close()
        ' Disposes the DataStore as soon as reading ends; the Finally blocks of Fill and FillPage
        ' call Cleanup again afterwards.
        Cleanup()
    End Sub
#End Region

    Protected Sub Cleanup()
        ' Release the Database Connection and implicit Deklarit.Data.DataStore
        dsDefault.Dispose()
    End Sub

#Region "AddRowClient"
    ' This Method adds the row Object to the given dpThirdPartyBillersDataSet
    ' and accepts all changes made to the table.
    Private Sub AddRowClient()
        Me.dpThirdPartyBillersSet.Client.AddClientRow(rowClient)
        ' Accepting marks the row Unchanged, so later GetChanges calls on the set will not report
        ' these rows as added.
        Me.rowClient.AcceptChanges()
    End Sub
#End Region

#Region "Filter Management"
    ' This method gets or sets the filter condition for the generated SQL SELECT Statement.
    Public Property Filter() As String Implements IdpThirdPartyBillersDataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get

        Set(ByVal Value As String)
            Me.filterCondition = Value
            ' The converted filter text is cached here, so later queries do not convert it again.
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
#End Region

    'This method defines the default order
    Private Sub Init_order_Client()
        Me.Order = New ArrayList
        ' Default sort is ascending ClientEntryTypeID; set Order before calling Fill to replace
        ' it.
        Me.Order.Add(New OrderAttribute(Attribute.ClientEntryTypeID, True))
    End Sub

    'gets the attributeName
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function

    Private Sub Initialize()
        m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Loads the "Tables" resources from this assembly; each fill creates a new manager.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", _
                                System.Reflection.Assembly.GetExecutingAssembly())

        scmdbuf = ""
        m_WhereString = ""

        m_RecordCount = 0

        Me.m__ClientGUIDIsNull = False
        Me.m_ClientGUID = System.Guid.Empty

        Me.m__FirstNameIsNull = False
        Me.m_FirstName = ""

        Me.m__LastNameIsNull = False
        Me.m_LastName = ""

        Me.m__PreferredPaymentTypeGUIDIsNull = False
        Me.m_PreferredPaymentTypeGUID = System.Guid.Empty

        Me.m__ClientEntryTypeIDIsNull = False
        Me.m_ClientEntryTypeID = 0

        Me.m__NotesIsNull = False
        Me.m_Notes = ""

        Me.m_ClientLastFirstName = ""

        Me.m_ClientFirstLastName = ""

        ' Only fills in a missing transaction, so one set explicitly through Transaction is kept;
        ' if the named slot is empty, Transaction stays Nothing.
        If (Transaction Is Nothing) Then
            Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
End Class
End Namespace
