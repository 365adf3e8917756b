' Loads the saleable rows of the Items table (IsSaleable = 1) into a typed dataset, either all at
' once or one page at a time, and counts them. Callers set Filter and Order, then call Fill,
' FillPage or GetRecordCount. A fill rebuilds the ORDER BY text from Order, takes a connection
' from the DataStore under the current or thread-slot transaction, and lets executePrivate build
' and run the query. executePrivate holds each record in the m_ fields and their IsNull flags,
' then copies them into a new ItemsRow that is added as unchanged. Update throws, so nothing is
' written back.
Imports Deklarit.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports System.Collections
Imports System.Threading

Imports vellaLix.MPBF

Namespace MPBF.SQL
Public Class dpSaleableItemsDataAdapter
    Implements System.Data.IDataAdapter, IdpSaleableItemsDataAdapter

    ''' <summary>
    ''' The DataStore is built once here. Order starts as an empty list, so both order strings are
    ''' empty until Order is filled and a fill recomputes them.
    ''' </summary>
    Public Sub New()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Items()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    ''' <summary>
    ''' Passed to GetReadWriteConnection. If it is Nothing when a fill starts, Initialize takes it
    ''' from the thread's named data slot, and it stays set afterwards.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList
    Private fillDataParameters As DbParameter()
    Private dpSaleableItemsSet As dpSaleableItemsDataSet
    ''' <summary>
    ''' Row being built; executePrivate replaces it with a fresh NewItemsRow for every record read.
    ''' </summary>
    Private rowItems As dpSaleableItemsDataSet.ItemsRow
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    Private m_ItemSellPrice As Decimal
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Each column has a value field and an IsNull flag. The Db readers in executePrivate set the
    ''' flag, and when it is True the row gets DBNull instead of the value.
    ''' </summary>
    Private m__ItemGUIDIsNull As Boolean
    Private m__ItemDescriptionIsNull As Boolean
    Private m__ItemLongDescriptionIsNull As Boolean
    Private m__GSTApplicableIsNull As Boolean
    Private m_GSTApplicable As Boolean
    Private m__IsConsultationTypeIsNull As Boolean
    Private m_IsConsultationType As Boolean
    Private m__IsSaleableIsNull As Boolean
    Private m_IsSaleable As Boolean
    Private m__ItemSellPriceIsNull As Boolean
    Private m__SellPriceIncludesGSTIsNull As Boolean
    Private m_SellPriceIncludesGST As Boolean
    Private m__AccountGUIDIsNull As Boolean
    Private m_ItemLongDescription As String
    Private m_ItemDescription As String
    Private m_ItemGUID As Guid
    Private m_AccountGUID As Guid
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmItemsSelect1 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect1 As System.Data.IDataReader

    Private cmItemsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect2 As System.Data.IDataReader


    ''' <summary>
    ''' Indexed by the Attribute enum value, so the order here must match the enum's member order.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[ItemGUID]", "TM1.[ItemDescription]", "TM1.[ItemLongDescription]", "TM1.[GSTApplicable]", "TM1.[IsConsultationType]", "TM1.[IsSaleable]", "TM1.[ItemSellPrice]", "TM1.[SellPriceIncludesGST]", "TM1.[AccountGUID]"}

    Public Property Transaction() As IDbTransaction
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
        Get
            Return daCurrentTransaction
        End Get
    End Property

    Public Property Order() As ArrayList
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
        Get
            Return orderArray
        End Get
    End Property

    ''' <summary>
    ''' An item whose ascending flag equals AscendingOrder is written plain; otherwise it gets DESC,
    ''' so passing False reverses every direction. Example: (ItemDescription, ascending) and
    ''' (ItemSellPrice, descending) with True give " ORDER BY  TM1.[ItemDescription],
    ''' TM1.[ItemSellPrice] DESC"; with False, DESC moves to ItemDescription. An empty list gives
    ''' "". Items that are not OrderAttribute fail the For Each cast, and Nothing fails at Count.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        GetOrderString = ""
        Dim c As OrderAttribute
        Dim Separator As String = ""
        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If
        For Each c In ListOrder
            If c.OrderAttributeAscending = AscendingOrder Then
                GetOrderString = GetOrderString & Separator & " " & c.OrderAttributeString
            Else
                GetOrderString = GetOrderString & Separator & " " & c.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        Next
        Return GetOrderString
    End Function

    ''' <summary>
    ''' The getter always returns Passthrough and the setter discards its value; MissingSchemaAction
    ''' below follows the same pattern with Ignore.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim myITableMappingCollection As DataTableMappingCollection
            myITableMappingCollection = New DataTableMappingCollection()
            TableMappings = myITableMappingCollection
            Return TableMappings
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in the dataset without querying the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim arr(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(arr, 0)
        Return arr
    End Function

    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Creates a zero-length array on first call and caches it; the queries built here take no
    ''' parameters.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim factory As DbProviderFactory
            factory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            fillDataParameters = New DbParameter(-1) {}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Either way the return value is 0, not a row count, and the dpSaleableItemsSet field is left
    ''' pointing at the typed set that was filled.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpSaleableItemsDataAdapter.Fill

        dpSaleableItemsSet = TryCast(dataSet, dpSaleableItemsDataSet)
        'If already dpSaleableItemsDataSet, don't transfer data from the generic dataset because this can destroy controls bound to the strongly-typed datasets 
        ' like datagrids
        If Not dpSaleableItemsSet Is Nothing Then
            Return Fill(dpSaleableItemsSet)
        Else
            dpSaleableItemsSet = New dpSaleableItemsDataSet()
            Fill(dpSaleableItemsSet)
            dataSet.Merge(dpSaleableItemsSet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSaleableItemsDataAdapter.FillPage
        dpSaleableItemsSet = TryCast(dataSet, dpSaleableItemsDataSet)
        'If already dpSaleableItemsDataSet, don't transfer data from the generic dataset because this can destroy controls bound to the strongly-typed datasets 
        ' like datagrids
        If Not dpSaleableItemsSet Is Nothing Then
            Return FillPage(dpSaleableItemsSet, startRow, maxRows)
        Else
            dpSaleableItemsSet = New dpSaleableItemsDataSet()
            FillPage(dpSaleableItemsSet, startRow, maxRows)
            dataSet.Merge(dpSaleableItemsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Initialize resets read state and resolves the transaction. The order strings are rebuilt
    ''' because Order may have changed since construction, and maxRows = -1 selects the unpaged
    ''' query. Cleanup in Finally disposes the DataStore even if the read throws.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpSaleableItemsDataSet) As Integer Implements IdpSaleableItemsDataAdapter.Fill

        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpSaleableItemsSet = dataSet

            rowItems = dpSaleableItemsSet.Items.NewItemsRow()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Fill = 0
    End Function

    ''' <summary>
    ''' Same sequence as Fill. startRow is the number of ordered rows to skip and maxRows is the
    ''' page size.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpSaleableItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSaleableItemsDataAdapter.FillPage

        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpSaleableItemsSet = dataSet

            rowItems = dpSaleableItemsSet.Items.NewItemsRow()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        FillPage = 0
    End Function

    ''' <summary>
    ''' Does not call Initialize, so it uses whatever Transaction and Filter are currently set.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpSaleableItemsDataAdapter.GetRecordCount
        Try
            GetRecordCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same WHERE text as the fills, so counts and pages agree; a NULL count reads as 0.
    ''' executePrivate also calls it for paging, and it reassigns connDefault from the DataStore.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' The formatted filter goes directly before the IsSaleable test, so it must join with it.
        ' With no Filter set, the clause is just the IsSaleable test.
        Dim whereString As String = " WHERE " & filterString & "  TM1.[IsSaleable] = 1"
        scmdbuf = "SELECT COUNT(*) FROM [Items] TM1" & whereString & "  "

        cmItemsSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmItemsSelect1.ErrorMask = cmItemsSelect1.ErrorMask Or ErrorMask.NoMoreRows
        ItemsSelect1 = cmItemsSelect1.FetchData()
        If ItemsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ItemsSelect1.GetInt32(0)
        End If
        ItemsSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' Picks one of three queries: maxRows below 0 reads every row, startRow 0 uses TOP maxRows,
    ''' and any other startRow uses nested TOP subqueries keyed on ItemGUID.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE " & filterString & "  TM1.[IsSaleable] = 1"
        If maxRows >= 0 Then
            Dim ibcount As Integer
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & "TM1.[ItemGUID], TM1.[ItemDescription], TM1.[ItemLongDescription], " & "TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable]," & " TM1.[ItemSellPrice], TM1.[SellPriceIncludesGST], TM1.[AccountGUID]" & " FROM [Items] TM1" & m_WhereString & "" & orderString & ""
            Else
                ' m_WhereString, set just above, always starts with " WHERE ", so this test fails
                ' and sWhereSep becomes " AND ".
                If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ibcount = GetInternalRecordCount()
                ' Rows left for this page. Example: with 25 matching rows, startRow 20 and maxRows
                ' 10, 25 < 30 but 25 >= 20, giving 5. With 15 rows the result is 0 and the method
                ' returns without querying. The query below still uses maxRows in its TOP.
                m_TopRowCount = IIf(ibcount >= startRow + maxRows, maxRows, IIf(ibcount >= startRow, ibcount - startRow, 0))
                If m_TopRowCount = 0 Then Exit Sub

                ' The innermost subquery takes the first startRow ItemGUIDs in order. The middle
                ' one takes the next maxRows ItemGUIDs not among them, and the outer query returns
                ' full rows for those GUIDs, ordered again. Example: startRow 20 and maxRows 10
                ' give ordered rows 21 to 30. The same orderString is used at all three levels so
                ' the skipped and returned sets line up.
                scmdbuf = "SELECT TM1.[ItemGUID], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[ItemSellPrice], TM1.[SellPriceIncludesGST], TM1.[AccountGUID] FROM [Items] TM1" & " WHERE TM1.[ItemGUID] IN ( SELECT TOP " & maxRows.ToString() & " " & "TM1.[ItemGUID] " & " FROM [Items] TM1" & m_WhereString & "" & sWhereSep & "TM1.[ItemGUID] NOT IN ( SELECT TOP " & startRow.ToString() & " " & "TM1.[ItemGUID] " & " FROM [Items] TM1" & m_WhereString & "" & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            scmdbuf = "SELECT TM1.[ItemGUID], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[ItemSellPrice], TM1.[SellPriceIncludesGST], TM1.[AccountGUID] FROM [Items] TM1" & m_WhereString & "" & orderString & " "
        End If

        cmItemsSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmItemsSelect2.ErrorMask = cmItemsSelect2.ErrorMask Or ErrorMask.NoMoreRows
        ItemsSelect2 = cmItemsSelect2.FetchData()
        Dim ibcount2 As Integer = 0
        ' ibcount2 counts rows added. With maxRows = -1 it never equals maxRows, so the loop runs
        ' until the reader is exhausted.
        While cmItemsSelect2.HasMoreRows AndAlso ibcount2 <> maxRows
            ' Ordinals 0 to 8 follow the column order of every SELECT above; reordering a select
            ' list requires changing them.
            m_ItemGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 0, m__ItemGUIDIsNull)
            m_ItemDescription = dsDefault.Db.GetStringNE(ItemsSelect2, 1, m__ItemDescriptionIsNull)
            m_ItemLongDescription = dsDefault.Db.GetString(ItemsSelect2, 2, m__ItemLongDescriptionIsNull)
            m_GSTApplicable = dsDefault.Db.GetBoolean(ItemsSelect2, 3, m__GSTApplicableIsNull)
            m_IsConsultationType = dsDefault.Db.GetBoolean(ItemsSelect2, 4, m__IsConsultationTypeIsNull)
            m_IsSaleable = dsDefault.Db.GetBoolean(ItemsSelect2, 5, m__IsSaleableIsNull)
            m_ItemSellPrice = dsDefault.Db.GetDecimal(ItemsSelect2, 6, m__ItemSellPriceIsNull)
            m_SellPriceIncludesGST = dsDefault.Db.GetBoolean(ItemsSelect2, 7, m__SellPriceIncludesGSTIsNull)
            m_AccountGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 8, m__AccountGUIDIsNull)
            ' A fresh row is needed per record because the previous one is already in the table.
            rowItems = dpSaleableItemsSet.Items.NewItemsRow()
            ' IIf evaluates both arguments and returns Object, so the value is boxed, and DBNull
            ' is stored when the flag is set.
            rowItems("ItemGUID") = IIf(m__ItemGUIDIsNull, Convert.DBNull, m_ItemGUID)
            rowItems("ItemDescription") = IIf(m__ItemDescriptionIsNull, Convert.DBNull, m_ItemDescription)
            rowItems("ItemLongDescription") = IIf(m__ItemLongDescriptionIsNull, Convert.DBNull, m_ItemLongDescription)
            rowItems("GSTApplicable") = IIf(m__GSTApplicableIsNull, Convert.DBNull, m_GSTApplicable)
            rowItems("IsConsultationType") = IIf(m__IsConsultationTypeIsNull, Convert.DBNull, m_IsConsultationType)
            rowItems("IsSaleable") = IIf(m__IsSaleableIsNull, Convert.DBNull, m_IsSaleable)
            rowItems("ItemSellPrice") = IIf(m__ItemSellPriceIsNull, Convert.DBNull, m_ItemSellPrice)
            rowItems("SellPriceIncludesGST") = IIf(m__SellPriceIncludesGSTIsNull, Convert.DBNull, m_SellPriceIncludesGST)
            rowItems("AccountGUID") = IIf(m__AccountGUIDIsNull, Convert.DBNull, m_AccountGUID)
            AddRowItems()
            ibcount2 = ibcount2 + 1
            ' Advances the reader and records whether a row remains, which the loop condition
            ' checks.
            cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()
        End While
        ItemsSelect2.Close()
        ' The callers' Finally blocks call Cleanup again. The early Exit Sub above skips this
        ' line, leaving disposal to those blocks.
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks the row Unchanged, so loaded rows don't appear as pending inserts.
    ''' </summary>
    Private Sub AddRowItems()
        dpSaleableItemsSet.Items.AddItemsRow(rowItems)
        rowItems.AcceptChanges()
    End Sub
#Region " Properties "
    ''' <summary>
    ''' Keeps the raw condition for the getter and the QueryHelper-formatted text that every query
    ''' places in its WHERE clause; set it before a fill or count.
    ''' </summary>
    Public Property Filter() As String Implements IdpSaleableItemsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region
    Private Sub Init_order_Items()
        Order = New ArrayList
    End Sub


    Public Shared Function GetAttributeName(ByVal attribute As dpSaleableItemsDataAdapter.Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    Public Enum Attribute As Integer
        ItemGUID
        ItemDescription
        ItemLongDescription
        GSTApplicable
        IsConsultationType
        IsSaleable
        ItemSellPrice
        SellPriceIncludesGST
        AccountGUID
    End Enum

    ''' <summary>
    ''' OrderAttributeString is looked up once, at construction; the one-argument constructor sorts
    ''' ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As dpSaleableItemsDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As dpSaleableItemsDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As dpSaleableItemsDataAdapter.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class
#Region " Help Major Functions "
    ''' <summary>
    ''' Resets the per-record fields so values from an earlier fill don't carry over. It reads the
    ''' thread slot only when no Transaction has been set.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__ItemGUIDIsNull = False
        m_ItemGUID = Guid.Empty
        m__ItemDescriptionIsNull = False
        m_ItemDescription = ""
        m__ItemLongDescriptionIsNull = False
        m_ItemLongDescription = ""
        m__GSTApplicableIsNull = False
        m_GSTApplicable = False
        m__IsConsultationTypeIsNull = False
        m_IsConsultationType = False
        m__IsSaleableIsNull = False
        m_IsSaleable = False
        m__ItemSellPriceIsNull = False
        m_ItemSellPrice = Nothing
        m__SellPriceIncludesGSTIsNull = False
        m_SellPriceIncludesGST = False
        m__AccountGUIDIsNull = False
        m_AccountGUID = Guid.Empty
        If Me.Transaction Is Nothing Then Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End Sub
#End Region
End Class
End Namespace
