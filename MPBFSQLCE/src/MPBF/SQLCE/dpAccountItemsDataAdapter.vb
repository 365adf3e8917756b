' Loads saleable items (IsSaleable = 1), joined to their account names, from SQL CE into the Items
' table of a dpAccountItemsDataSet, either in full or as a page of rows. Fill and FillPage call
' Initialize, open a connection on the current transaction, rebuild the order strings, and hand
' off to executePrivate, which reads every column, turns null flags into DBNull and adds each row.
' GetRecordCount runs a COUNT using the same WHERE clause, so counts and fills agree for the same
' Filter. As an IDataAdapter it is read-only: Update throws, and the mapping and schema settings
' are fixed. Filter and Order are stored in fields and are read into SQL text each time a query
' runs.
Option Strict Off
Option Explicit On
Imports System.Data.SqlServerCe

Imports System
Imports Deklarit.Data
Imports System.Resources
Imports System.Threading

Namespace MPBF.SQLCE

Public Class dpAccountItemsDataAdapter

    Implements System.Data.IDataAdapter, IdpAccountItemsDataAdapter

    ''' <summary>
    ''' Holds the typed dataset last passed to a Fill method; executePrivate adds rows to its Items
    ''' table.
    ''' </summary>
    Dim dpAccountItemsSet As dpAccountItemsDataSet

    ''' <summary>
    ''' An explicitly set transaction is used as is; otherwise Initialize takes one from the
    ''' thread's named data slot.
    ''' </summary>
    Dim daCurrentTransaction As IDbTransaction

    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    Dim orderString As String
    Dim reverseOrderString As String
    Dim orderArray As ArrayList
    ''' <summary>
    ''' Stays an empty array, created lazily by GetFillParameters; no query in this class reads it.
    ''' </summary>
    Dim fillDataParameters As SqlCeParameter()
    ''' <summary>
    ''' Reused for each record; executePrivate assigns a new row before filling its columns.
    ''' </summary>
    Dim rowItems As dpAccountItemsDataSet.ItemsRow
    Private m_RecordCount As Integer
	Dim m_ItemSellPrice As System.Decimal
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' Each IsNull flag is set by the matching dsDefault.Db getter in executePrivate and decides
    ''' whether that column gets DBNull.
    ''' </summary>
    Dim m__AccountGUIDIsNull As Boolean
	Dim m__AccountNameIsNull As Boolean
	Dim m__ItemGUIDIsNull As Boolean
	Dim m__ItemCodeIsNull As Boolean
	Dim m__ItemDescriptionIsNull As Boolean
	Dim m__ItemLongDescriptionIsNull As Boolean
	Dim m__ItemSellPriceIsNull As Boolean
	Dim m__GSTApplicableIsNull As Boolean
    Dim m_GSTApplicable As Boolean
	Dim m__IsConsultationTypeIsNull As Boolean
    Dim m_IsConsultationType As Boolean
	Dim m__IsSaleableIsNull As Boolean
    Dim m_IsSaleable As Boolean
	Dim m__SellPriceIncludesGSTIsNull As Boolean
    Dim m_SellPriceIncludesGST As Boolean
	Dim m_ItemLongDescription As System.String
	Dim m_AccountName As System.String
	Dim m_ItemCode As System.String
	Dim m_ItemDescription As System.String
	Dim m_AccountGUID As Guid
	Dim m_ItemGUID As Guid
    Dim dsDefault As DataStore
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    Dim connDefault As ReadWriteConnection
	Dim cmItemsSelect1 As ReadWriteCommand
    Dim ItemsSelect1 As IDataReader
	Dim cmItemsSelect2 As ReadWriteCommand
    Dim ItemsSelect2 As IDataReader

    Public Sub New()
        ' The only DataStore this instance creates; Cleanup disposes it after a fill or count.
        dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Order starts empty, so queries have no ORDER BY until the caller adds OrderAttribute
        ' entries.
        Init_order_Items()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ' transaction
    Public Property Transaction() As IDbTransaction
        Set(ByVal Value As IDbTransaction)

            daCurrentTransaction = Value
        End Set
        Get
            Return daCurrentTransaction
        End Get
    End Property


    ' order attribute
    Public Property Order() As ArrayList
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
        Get
            Return orderArray
        End Get
    End Property

    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim myString As String = ""
        Dim delimeter As String = ""
        If ListOrder.Count > 0 Then
            delimeter = " ORDER BY "
        End If
        Dim orderAttribute As OrderAttribute
        For Each orderAttribute In ListOrder
            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                myString &= delimeter & " " & orderAttribute.OrderAttributeString
            Else
                myString &= delimeter & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            delimeter = ", "
        Next
        Return myString
    End Function

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(orderAttributeName As Attribute, orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    Public Enum Attribute
        AccountGUID = 0
        AccountName = 1
        ItemGUID = 2
        ItemCode = 3
        ItemDescription = 4
        ItemLongDescription = 5
        ItemSellPrice = 6
        GSTApplicable = 7
        IsConsultationType = 8
        IsSaleable = 9
        SellPriceIncludesGST = 10
    End Enum

    Private Shared attributeNames As String() = { _
        "T1.[AccountGUID]", _
        "T2.[AccountName]", _
        "T1.[ItemGUID]", _
        "T1.[ItemCode]", _
        "T1.[ItemDescription]", _
        "T1.[ItemLongDescription]", _
        "T1.[ItemSellPrice]", _
        "T1.[GSTApplicable]", _
        "T1.[IsConsultationType]", _
        "T1.[IsSaleable]", _
        "T1.[SellPriceIncludesGST]" _
    }

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Always Passthrough; the setter discards any value it is given.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' Always Ignore; the setter discards any value it is given.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on every call, so mappings added by a caller are
            ' not kept or applied.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property


    Public Overridable Function FillSchema(ByVal dataSet As DataSet, _
                ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the dataset's existing tables without touching the database and ignores
        ' schemaType.
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function


    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' Updating is not supported; any call throws.
        Throw New InvalidOperationException
    End Function

    ' get/set fill parameters
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            Me.fillDataParameters = New SqlCeParameter() {}
        End If
        Return Me.fillDataParameters
    End Function

    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IdpAccountItemsDataAdapter.Fill,
                System.Data.IDataAdapter.Fill
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' A typed dataset is filled directly. Any other DataSet gets a new typed set that is
        ' filled and then merged into it, and the merge path always returns 0.
        dpAccountItemsSet = TryCast(dataSet, dpAccountItemsDataSet)
        If Not (dpAccountItemsSet Is Nothing) Then
            Return Me.Fill(dpAccountItemsSet)
        Else
            dpAccountItemsSet = New dpAccountItemsDataSet
            Me.Fill(dpAccountItemsSet)
            dataSet.Merge(dpAccountItemsSet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAccountItemsDataAdapter.FillPage
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' Uses the same typed-or-merge split as Fill(DataSet), passing the paging values through.
        dpAccountItemsSet = TryCast(dataSet, dpAccountItemsDataSet)
        If Not (dpAccountItemsSet Is Nothing) Then
            Return Me.FillPage(dpAccountItemsSet, startRow, maxRows)
        Else
            dpAccountItemsSet = New dpAccountItemsDataSet
            Me.FillPage(dpAccountItemsSet, startRow, maxRows)
            dataSet.Merge(dpAccountItemsSet)
            Return 0
        End If
    End Function

    Public Overridable Function Fill(ByVal dataSet As dpAccountItemsDataSet) As Integer Implements IdpAccountItemsDataAdapter.Fill
        ' Initialize must run first so the null flags and values are reset and the thread's
        ' transaction is picked up before the connection is opened.
        Call Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            dpAccountItemsSet = dataSet
            rowItems = dpAccountItemsSet.Items.NewItemsRow()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' With startRow 0 and maxRows -1, nothing is skipped, and the counter (0, 1, 2, ...)
            ' never equals -1, so every matching row is loaded.
            Call Me.executePrivate(0, -1)
        Finally
            Call Cleanup()
        End Try
        ' Always returns 0; the loaded rows are in dataSet.Items, and GetRecordCount gives the
        ' count.
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As dpAccountItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAccountItemsDataAdapter.FillPage
        Call Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            dpAccountItemsSet = dataSet
            rowItems = dpAccountItemsSet.Items.NewItemsRow()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' Example: startRow 10 and maxRows 5 skip the first ten matching rows and load the
            ' next five at most. Without an Order, the query has no ORDER BY, so which rows make
            ' up a page depends on the order the database returns them.
            Call Me.executePrivate(startRow, maxRows)
        Finally
            Call Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The count uses Filter and IsSaleable = 1, as Fill does.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpAccountItemsDataAdapter.GetRecordCount
        Try
            ' Initialize is not called here, so the count uses only a Transaction set earlier,
            ' either by the caller or by a previous Fill.
            GetRecordCount = GetInternalRecordCount()
        Finally
            Call Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Dim myWhereString As String
        ' Built the same way as in executePrivate, with filterString placed directly before the
        ' IsSaleable condition. The filter text must therefore be empty or end in something that
        ' joins it to that condition.
        myWhereString = " WHERE " & filterString & "  T1.[IsSaleable] = 1"
        scmdbuf = _
                "SELECT COUNT(*) FROM ([Items] T1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = T1.[AccountGUID])" & myWhereString & "  "
        cmItemsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        cmItemsSelect1.ErrorMask = cmItemsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NoMatchingRows
        ItemsSelect1 = cmItemsSelect1.FetchData()

        ' A null COUNT result is treated as 0 rows.
        If ItemsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ItemsSelect1.GetInt32(0)
        End If
        ItemsSelect1.Close()
        Return m_RecordCount
    End Function

    ' this is the method which does the real reading of data

    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim iiCounter As Integer
        m_WhereString = " WHERE " & filterString & "  T1.[IsSaleable] = 1"

        scmdbuf = _
                "SELECT T1.[AccountGUID], T2.[AccountName], T1.[ItemGUID], T1.[ItemCode], T1.[ItemDescription], T1.[ItemLongDescription], T1.[ItemSellPrice], T1.[GSTApplicable], T1.[IsConsultationType], T1.[IsSaleable], T1.[SellPriceIncludesGST] FROM ([Items] T1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = T1.[AccountGUID])" & m_WhereString & " " & orderString & "  "
        cmItemsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmItemsSelect2.ErrorMask = cmItemsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NoMatchingRows
        ' Both loops read the current row before calling Read, so they rely on FetchData leaving
        ' the reader on the first row with HasMoreRows set.
        ItemsSelect2 = cmItemsSelect2.FetchData()

        ' skip rows
        While cmItemsSelect2.HasMoreRows AndAlso startRow > 0
            startRow = startRow - 1
            cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()
        End While

        iiCounter = 0
        ' A maxRows of 0 adds no rows. Any negative maxRows never matches the counter, so it acts
        ' as no limit.
        While cmItemsSelect2.HasMoreRows AndAlso iiCounter <> maxRows
            m_AccountGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 0, m__AccountGUIDIsNull)
            m_AccountName = dsDefault.Db.GetString(ItemsSelect2, 1, m__AccountNameIsNull)
            m_ItemGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 2, m__ItemGUIDIsNull)
            m_ItemCode = dsDefault.Db.GetStringNE(ItemsSelect2, 3, m__ItemCodeIsNull)
            m_ItemDescription = dsDefault.Db.GetStringNE(ItemsSelect2, 4, m__ItemDescriptionIsNull)
            m_ItemLongDescription = dsDefault.Db.GetString(ItemsSelect2, 5, m__ItemLongDescriptionIsNull)
            m_ItemSellPrice = dsDefault.Db.GetDecimal(ItemsSelect2, 6, m__ItemSellPriceIsNull)
            m_GSTApplicable = dsDefault.Db.GetBoolean(ItemsSelect2, 7, m__GSTApplicableIsNull)
            m_IsConsultationType = dsDefault.Db.GetBoolean(ItemsSelect2, 8, m__IsConsultationTypeIsNull)
            m_IsSaleable = dsDefault.Db.GetBoolean(ItemsSelect2, 9, m__IsSaleableIsNull)
            m_SellPriceIncludesGST = dsDefault.Db.GetBoolean(ItemsSelect2, 10, m__SellPriceIncludesGSTIsNull)
            m_AccountName = dsDefault.Db.GetString(ItemsSelect2, 1, m__AccountNameIsNull)

            ' A new row is created for each record. Each column takes DBNull when its getter
            ' reported a null, otherwise the value just read.
            rowItems = dpAccountItemsSet.Items.NewItemsRow()
            rowItems("AccountGUID") = IIf(m__AccountGUIDIsNull, System.Convert.DBNull, m_AccountGUID)
            rowItems("AccountName") = IIf(m__AccountNameIsNull, System.Convert.DBNull, m_AccountName)
            rowItems("ItemGUID") = IIf(m__ItemGUIDIsNull, System.Convert.DBNull, m_ItemGUID)
            rowItems("ItemCode") = IIf(m__ItemCodeIsNull, System.Convert.DBNull, m_ItemCode)
            rowItems("ItemDescription") = IIf(m__ItemDescriptionIsNull, System.Convert.DBNull, m_ItemDescription)
            rowItems("ItemLongDescription") = IIf(m__ItemLongDescriptionIsNull, System.Convert.DBNull, m_ItemLongDescription)
            rowItems("ItemSellPrice") = IIf(m__ItemSellPriceIsNull, System.Convert.DBNull, m_ItemSellPrice)
            rowItems("GSTApplicable") = IIf(m__GSTApplicableIsNull, System.Convert.DBNull, m_GSTApplicable)
            rowItems("IsConsultationType") = IIf(m__IsConsultationTypeIsNull, System.Convert.DBNull, m_IsConsultationType)
            rowItems("IsSaleable") = IIf(m__IsSaleableIsNull, System.Convert.DBNull, m_IsSaleable)
            rowItems("SellPriceIncludesGST") = IIf(m__SellPriceIncludesGSTIsNull, System.Convert.DBNull, m_SellPriceIncludesGST)
            ' Adds the row and marks it unchanged, so the filled table holds no pending inserts.
            Call Me.AddRowItems()
            iiCounter = iiCounter + 1
            cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()
        End While
        ' Closes the reader and then disposes the store through Cleanup.
        ItemsSelect2.Close()
        Call Cleanup()
    End Sub

    Protected Sub Cleanup()

        ' Disposes the DataStore created in the constructor, which Fill, FillPage and
        ' GetRecordCount all use.
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowItems()
        dpAccountItemsSet.Items.AddItemsRow(rowItems)
        ' AcceptChanges moves the new row from Added to Unchanged.
        rowItems.AcceptChanges()
    End Sub


    Public Property Filter() As String Implements IdpAccountItemsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Both values are kept. filterString, the form returned by
            ' QueryHelper.AddFilterString, is what the queries concatenate, and while Filter is
            ' unset it is Nothing, which concatenates as empty.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Items()
        Order = New ArrayList
    End Sub

    ' return attribute name
    Public Shared Function GetAttributeName(attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Private Sub Initialize()
        ' Resets all per-fill state so values or null flags from an earlier fill cannot carry into
        ' the next one.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__AccountGUIDIsNull = False
        m_AccountGUID = Guid.Empty
        m__AccountNameIsNull = False
        m_AccountName = ""
        m__ItemGUIDIsNull = False
        m_ItemGUID = Guid.Empty
        m__ItemCodeIsNull = False
        m_ItemCode = ""
        m__ItemDescriptionIsNull = False
        m_ItemDescription = ""
        m__ItemLongDescriptionIsNull = False
        m_ItemLongDescription = ""
        m__ItemSellPriceIsNull = False
        m_ItemSellPrice = 0
        m__GSTApplicableIsNull = False
        m_GSTApplicable = False
        m__IsConsultationTypeIsNull = False
        m_IsConsultationType = False
        m__IsSaleableIsNull = False
        m_IsSaleable = False
        m__SellPriceIncludesGSTIsNull = False
        m_SellPriceIncludesGST = False
        ' When no transaction was set, it is read from the thread's named data slot. If that slot
        ' is empty, Transaction stays Nothing and the connection is opened without one.
        If (Transaction Is Nothing) Then Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End Sub

End Class
End Namespace
