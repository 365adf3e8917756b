' Opens a forward-only reader over Items rows with IsSaleable = 1, optionally narrowed by the
' Filter text and sorted by the Order list. Each Open builds a new DataStore, first disposing the
' one from the previous Open, then runs the query with CommandBehavior.CloseConnection and returns
' the reader. This object keeps ownership of the reader: Dispose or Close closes the reader and
' the connection and disposes the DataStore. Callers therefore must dispose it once they finish
' reading.
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE
Imports Deklarit.EnterpriseLibrary.Data
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE


Public Class dpSaleableItemsDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Public Class OrderAttribute
        Public OrderAttributeName As dpSaleableItemsDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As dpSaleableItemsDataReader.Attribute, ByVal orderAttributeAscending As Boolean)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

        Public Sub New(ByVal orderAttributeName As dpSaleableItemsDataReader.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class ' OrderAttribute class.

    Public Enum Attribute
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
    Private scmdbuf As String ' SQL Command string
    Private m_WhereString As String
    ''' <summary>
    ''' Makes repeated Dispose calls do nothing; init_reader clears it so the resources of the next
    ''' Open can be released again.
    ''' </summary>
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmItemsSelect3 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect3 As IDataReader

    Private Shared attributeNames() As String = New String() { _
"[ItemGUID]" _
        , "[ItemDescription]" _
        , "[ItemLongDescription]" _
        , "[GSTApplicable]" _
        , "[IsConsultationType]" _
        , "[IsSaleable]" _
        , "[ItemSellPrice]" _
        , "[SellPriceIncludesGST]" _
        , "[AccountGUID]" _
}
    ''' <summary>
    ''' The default Order is empty, so no ORDER BY is added unless Order is filled before Open.
    ''' </summary>
    Public Sub New()
        Init_order_Items()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Releases any reader, connection and DataStore left from an earlier Open before new ones are
    ''' made, so a second Open does not leave the first reader open.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filter text from QueryHelper.AddFilterString is spliced in unchanged ahead of the
        ' IsSaleable test. When Filter was never set it adds nothing, giving " WHERE
        ' [IsSaleable] = 1".
        m_WhereString = " WHERE " & Me.filterString & "  [IsSaleable] = 1"

        scmdbuf = "SELECT [ItemGUID], [ItemDescription], [ItemLongDescription], [GSTApplicable], [IsConsultationType], [IsSaleable], [ItemSellPrice], [SellPriceIncludesGST], [AccountGUID] FROM [Items]" + m_WhereString + " " + orderString + "  "

        cmItemsSelect3 = connDefault.GetNewCommand(scmDBuf, False)
        cmItemsSelect3.ErrorMask = cmItemsSelect3.ErrorMask Or ErrorMask.NotFound
        ' With CloseConnection, closing the returned reader also closes its connection.
        ItemsSelect3 = cmItemsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ItemsSelect3
    End Function

    ''' <summary>
    ''' The nested Finally blocks let each release step run even if an earlier one throws: first the
    ''' reader, then the connection, then the DataStore.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ItemsSelect3 IsNot Nothing Then ItemsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds ORDER BY clauses like the adapter's method of the same name: ItemDescription
    ''' ascending gives " ORDER BY  [ItemDescription]" for True and " ORDER BY  [ItemDescription]
    ''' DESC" for False. An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                          ByVal AscendingOrder As Boolean) As String
        Dim varOrderAttr As OrderAttribute
        Dim sLastOrder As String = ""
        Dim sCurrentOrder As String = ""
        If ListOrder.Count > 0 Then
            sCurrentOrder = " ORDER BY "
        End If
        For Each varOrderAttr In ListOrder
            If varOrderAttr.OrderAttributeAscending = AscendingOrder Then
                sLastOrder = sLastOrder & sCurrentOrder & " " & varOrderAttr.OrderAttributeString
            Else
                sLastOrder = sLastOrder & sCurrentOrder & " " & varOrderAttr.OrderAttributeString & " DESC"
            End If
            sCurrentOrder = ", "
        Next
        GetOrderString = sLastOrder
    End Function

    Public Property Filter() As String
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            ' Setting the filter recomputes filterString at once, and the next Open reads it.
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Items()
        Me.Order = New ArrayList()
    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As dpSaleableItemsDataReader.Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        ' The null check covers Dispose being called before any Open has created a DataStore.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-run state before each Open builds its query.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
End Class ' dpSaleableItemsDataReader.
End Namespace
