' Opens a forward-only reader over the same saleable Items rows; it is compiled only when CONFIG
' is not "Production". Callers set Filter and Order, call Open, consume the returned IDataReader,
' then call Close or Dispose. Each Open disposes any earlier DataStore, builds a new one and runs
' the unpaged, ordered query. Dispose closes the reader, the connection and the store, in that
' order, and only once.
#If CONFIG <> "Production" Then
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common
Namespace MPBF.SQL
Public Class dpSaleableItemsDataReader
    Implements IDisposable

#Region "Selection Fields Names Declarations"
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
    ''' The column text is fixed at construction from attributeNames; the one-argument constructor
    ''' sorts ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As dpSaleableItemsDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal attributeName As dpSaleableItemsDataReader.Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            Me.OrderAttributeString = dpSaleableItemsDataReader.attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal attributeName As dpSaleableItemsDataReader.Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpSaleableItemsDataReader.attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region
    ''' <summary>
    ''' Indexed by Attribute value, so its order must match the enum.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[ItemGUID]", "TM1.[ItemDescription]", "TM1.[ItemLongDescription]", "TM1.[GSTApplicable]", "TM1.[IsConsultationType]", "TM1.[IsSaleable]", "TM1.[ItemSellPrice]", "TM1.[SellPriceIncludesGST]", "TM1.[AccountGUID]"}

#Region "Public Methods"

    ''' <summary>
    ''' Order starts empty, so no ORDER BY is emitted until it is filled; Open recomputes both
    ''' strings.
    ''' </summary>
    Public Sub New()
        Me.Init_order_Items()
        Me.orderString = dpSaleableItemsDataReader.GetOrderString(Me.Order, True)
        Me.reverseOrderString = dpSaleableItemsDataReader.GetOrderString(Me.Order, False)
    End Sub

    Private Sub init_reader()
        ' A store left by an earlier Open is released first, closing its reader and connection,
        ' unless Dispose already ran.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        Me.orderString = dpSaleableItemsDataReader.GetOrderString(Me.Order, True)
        Me.reverseOrderString = dpSaleableItemsDataReader.GetOrderString(Me.Order, False)
        Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), _
                                                   "System.Data.SqlClient", Configuration.ConnectionString, _
                                                   DeklaritTransaction.TransactionSlotName)
        ' Re-arms Dispose so this Open's resources get released.
        Me.m_Disposed = False
    End Sub

    Public Function Open() As IDataReader

        init_reader()

        ' No transaction is passed here, unlike the adapter's fills.
        Me.connDefault = dsDefault.GetReadWriteConnection()

        ' With no Filter set, filterString is empty and only the IsSaleable test remains.
        m_WhereString = " WHERE " & Me.filterString & "  TM1.[IsSaleable] = 1"
        scmdbuf = "SELECT TM1.[ItemGUID], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[ItemSellPrice], TM1.[SellPriceIncludesGST], TM1.[AccountGUID] FROM [Items] TM1" + m_WhereString + " " + Me.orderString + "  "
        cmItemsSelect3 = connDefault.GetCommand(scmdbuf, False)
        Me.cmItemsSelect3.ErrorMask = Me.cmItemsSelect3.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)
        ' CloseConnection makes closing the returned reader also close the connection. The reader
        ' stays open until the caller or Dispose closes it.
        Me.ItemsSelect3 = Me.cmItemsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Open = Me.ItemsSelect3

    End Function

    ''' <summary>
    ''' m_Disposed makes repeat calls do nothing. The nested Try/Finally blocks ensure the
    ''' connection close and the store disposal still run if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Check to see if Dispose has already been called.
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            ' Release data reader object.
            Try
                If Me.ItemsSelect3 IsNot Nothing Then Me.ItemsSelect3.Close()
            Finally
                ' Release the connection object.
                Try
                    If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    'Added ability to close database connection directly
    Public Sub Close()
        Dispose()
    End Sub

#End Region

#Region "Order Fields"

    Public Property Order() As Collections.ArrayList
        Get
            Order = Me.orderArray
        End Get
        Set(ByVal Value As Collections.ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as the adapter: items whose direction equals AscendingOrder are written plain and
    ''' the others get DESC; an empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderItem As OrderAttribute
        Dim _orderString As String = ""
        Dim commaStr As String = ""

        If ListOrder.Count > 0 Then
            commaStr = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                _orderString &= commaStr & " " & orderItem.OrderAttributeString
            Else
                _orderString &= commaStr & " " & orderItem.OrderAttributeString & " DESC"
            End If
            commaStr = ", "
        Next orderItem
        GetOrderString = _orderString

    End Function

#End Region

    ' Filters
#Region "Filter Method"

    ''' <summary>
    ''' Set before Open; the formatted text goes directly before the IsSaleable test.
    ''' </summary>
    Public Property Filter() As String
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region

    ' Order tables
#Region "Ordering Methods"
    Private Sub Init_order_Items()
        Me.Order = New Collections.ArrayList()
    End Sub
#End Region


    Public Shared Function GetAttributeName(ByVal attr As dpSaleableItemsDataReader.Attribute) As String
        Return dpSaleableItemsDataReader.attributeNames(attr)
    End Function

#Region "Private Members"

    ''' <summary>
    ''' Guarded because dsDefault stays Nothing until the first Open, so Dispose before Open is
    ''' harmless.
    ''' </summary>
    Protected Sub Cleanup()
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets only the disposal flag and the SQL buffers; Filter and Order persist between Opens.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        Me.m_WhereString = ""
    End Sub

#End Region

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As Collections.ArrayList
    Private scmdbuf As String

    Private m_WhereString As String
    Private m_Disposed As Boolean

    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmItemsSelect3 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect3 As System.Data.IDataReader

End Class
End Namespace
#End If
