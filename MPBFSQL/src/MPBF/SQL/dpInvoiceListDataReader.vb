' Streams every ledger row of transaction type 2 that passes Filter, sorted by Order, as a live
' data reader. Open rebuilds the data store, builds the SELECT and returns a reader that owns the
' connection through CloseConnection. Dispose or Close releases the reader, the connection and the
' data store, and each step runs even if an earlier one throws. Filter and Order must be set
' before Open, and each Open first releases what the previous one left.
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class dpInvoiceListDataReader
    Implements IDisposable

    Private filterCondition, filterString, filterStringCond As String
    Private orderString, reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect3 As IDataReader
    ''' <summary>
    ''' Order starts empty, so nothing is sorted unless Order is filled before Open.
    ''' </summary>
    Public Sub New()
        Init_order_Generalledger()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' A store from an earlier Open goes through Dispose, which does nothing if Dispose already
    ''' ran.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' filterString sits between WHERE and the type-2 condition, so it must be empty or end
        ' with a connective such as AND.
        m_WhereString = " WHERE " & filterString & "  TM1.[GLTransactionTypeID] = 2"
        scmdbuf = "SELECT TM1.[GLGUID], TM1.[GLID], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1" & m_WhereString & " " & orderString & "  "
        cmGeneralLedgerSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.EOF
        ' Closing the returned reader also closes its connection.
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Open = GeneralLedgerSelect3
    End Function
    ''' <summary>
    ''' The flag makes repeat calls no-ops until the next Open resets it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed Then Return
        m_Disposed = True
        Try
            If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try
    End Sub
    Public Sub Close()
        Me.Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' An attribute whose ascending flag equals AscendingOrder is written bare, otherwise with
    ''' DESC. GLID descending alone gives " ORDER BY  TM1.[GLID] DESC" for True and " ORDER BY
    ''' TM1.[GLID]" for False. An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderString As String = ""
        Dim separatorOrder As String = ""
        If ListOrder.Count > 0 Then separatorOrder = " ORDER BY "
        Dim oneOrderAttribute As OrderAttribute
        For Each oneOrderAttribute In ListOrder
            '' Check the order of the attribute required
            If oneOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & separatorOrder & " " & oneOrderAttribute.OrderAttributeString
            Else
                OrderString = OrderString & separatorOrder & " " & oneOrderAttribute.OrderAttributeString & " DESC"
            End If
            separatorOrder = ", "
        Next
        GetOrderString = OrderString
    End Function
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private Sub Init_order_Generalledger()
        Order = New ArrayList
    End Sub
    ''' <summary>
    ''' Indexed by the Attribute enum value, so its entries must follow the enum's order.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"TM1.[GLGUID]", "TM1.[GLID]"}
    Public Enum Attribute
        GLGUID
        GLID
    End Enum
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    Public Shared Function GetAttributeName(ByVal attribute As dpInvoiceListDataReader.Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function
    ''' <summary>
    ''' The field stays set after disposal, so the next Open still routes through Dispose.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    Private Sub Initialize()
        '' Reset the Disposed flag
        m_Disposed = False

        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class
End Namespace
