' Opens a forward-only reader over the same Client query the adapter runs, for callers that stream
' rows themselves instead of filling a dataset. Open builds the SELECT from Filter, Order and the
' fixed conditions, binds the GUID, and returns the live reader, which closes its connection when
' it is closed. Dispose or Close releases the reader, connection and DataStore, and each Open
' first releases anything a previous Open left.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Data.Command
Imports Deklarit.Data.ReadWriteCommand

Namespace MPBF.SQLCE

  Public Class InvoicePrint7DataReader
    Implements IDisposable

#Region " Variables "
    'from dataAdapter
    Private filterCondition As String
    Private filterString, filterStringCond As String
    Private orderString, reverseOrderString As String
    Private orderArray As ArrayList
    'from fillDataParameters
    Private scmdbuf, m_WhereString As String
    ''' <summary>
    ''' Guards Dispose so that repeated Dispose or Close calls release resources once. init_reader
    ''' clears it for each new Open.
    ''' </summary>
    Private m_Disposed As Boolean
    'from singleFill
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    'from select command client
    Private cmClientSelect3 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect3 As IDataReader

#End Region

#Region " Init "

    Public Sub New()
      Init_order_Client()
      orderString = InvoicePrint7DataReader.GetOrderString(Me.Order, True)
      reverseOrderString = InvoicePrint7DataReader.GetOrderString(Me.Order, False)
    End Sub

#End Region

#Region " Implements IDisposable, Close "

    ''' <summary>
    ''' Releases any prior reader and store, then rebuilds the order strings so that Order changes
    ''' made since construction take effect. Finally it creates a new DataStore.
    ''' </summary>
    Private Sub init_reader()
      If dsDefault IsNot Nothing Then Dispose()

      Initialize()
      orderString = InvoicePrint7DataReader.GetOrderString(Me.Order, True)
      reverseOrderString = InvoicePrint7DataReader.GetOrderString(Me.Order, False)

      dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString(), DeklaritTransaction.TransactionSlotName)
      m_Disposed = False

    End Sub

    ''' <summary>
    ''' The connection is requested without a transaction argument, unlike the adapter's fills.
    ''' Disposing this object closes the returned reader, its connection and the store.
    ''' </summary>
    Public Function Open(ByVal gLThirdPartyBillableGUID As System.Guid) As System.Data.IDataReader

      init_reader()

      connDefault = dsDefault.GetReadWriteConnection()
      ' Same WHERE construction as the adapter: the Filter fragment goes right after WHERE, ahead
      ' of the fixed ClientGUID and ClientEntryTypeID 4 conditions.
      m_WhereString = " WHERE " & filterString & "  ([ClientGUID] = ?) AND ([ClientEntryTypeID] = 4)"
      scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [FriendlyClientID], [ClientEntryTypeID] FROM [Client]" & m_WhereString & " " & orderString & "  "

      cmClientSelect3 = connDefault.GetNewCommand(scmdbuf, False)
      If cmClientSelect3.IDbCommand.Parameters.Count = 0 Then
        cmClientSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("GLThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
      End If

      cmClientSelect3.SetParameter(0, gLThirdPartyBillableGUID)
      cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or Deklarit.Data.ErrorMask.Discard_Duplicate_or_NotFound


      ' CloseConnection makes closing the returned reader also close its connection.
      ClientSelect3 = cmClientSelect3.ExecuteReader(CommandBehavior.CloseConnection)

      Return ClientSelect3

    End Function

#Region " IDisposable Members "
    ''' <summary>
    ''' The flag is set first, so a failure partway through still counts as disposed. The nested
    ''' Finally blocks close the connection and dispose the store even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
      If Not m_Disposed Then
        m_Disposed = True

        'Client
        Try
          If ClientSelect3 IsNot Nothing Then ClientSelect3.Close()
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
#End Region

#End Region

#Region " DataReader properties & methods "


    Public Property Order() As ArrayList
      Get
        Return orderArray
      End Get
      Set(ByVal Value As ArrayList)
        orderArray = Value
      End Set
    End Property

''' <summary>
''' Same ORDER BY builder as the adapter: an entry whose direction differs from AscendingOrder gets
''' DESC, so False reverses the ordering, and an empty Order yields "".
''' </summary>
Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

  Dim Attrib As InvoicePrint7DataReader.OrderAttribute
  Dim OrderByString, OrderCommaString As String
  OrderByString = ""
  OrderCommaString = ""
  If ListOrder.Count > 0 Then
    OrderCommaString = " ORDER BY "
  End If

  For Each Attrib In ListOrder
    If Attrib.OrderAttributeAscending = AscendingOrder Then
      OrderByString = OrderByString & OrderCommaString & " " & Attrib.OrderAttributeString
    Else
      OrderByString = OrderByString & OrderCommaString & " " & Attrib.OrderAttributeString & " DESC"
    End If
    OrderCommaString = ", "
  Next

  GetOrderString = OrderByString
End Function

#End Region

#Region " Defined Filter Functions "

    Public Property Filter() As String
      Get
        Return filterCondition
      End Get
      Set(ByVal Value As String)
        filterCondition = Value
        ' The fragment computed here is read by the next Open.
        filterString = AddFilterString(filterCondition)
      End Set
    End Property

#End Region

#Region " Defined Order Functions "

    Private Sub Init_order_Client()
      Order = New ArrayList
      Order.Add(New InvoicePrint7DataReader.OrderAttribute(InvoicePrint7DataReader.Attribute.ClientGUID, True))
    End Sub

    ''' <summary>
    ''' Members index attributeNames, so both must stay in the same order.
    ''' </summary>
    Public Enum Attribute
      ClientGUID = 0
      FirstName = 1
      LastName = 2
      FriendlyClientID = 3
    End Enum

    Shared attributeNames() As String = {"[ClientGUID]", "[FirstName]", "[LastName]", "[FriendlyClientID]"}

    Public Shared Function GetAttributeName(ByVal attribute As InvoicePrint7DataReader.Attribute) As String
      Return InvoicePrint7DataReader.attributeNames(attribute)
    End Function


    Public Class OrderAttribute
      Public OrderAttributeName As InvoicePrint7DataReader.Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString As String

      Public Sub New(ByVal orderAttributeName As InvoicePrint7DataReader.Attribute, ByVal orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        Me.OrderAttributeString = InvoicePrint7DataReader.attributeNames(Me.OrderAttributeName)
      End Sub

      Public Sub New(ByVal orderAttributeName As InvoicePrint7DataReader.Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = InvoicePrint7DataReader.attributeNames(Me.OrderAttributeName)
      End Sub
    End Class

#End Region

#Region " Initialize "
    Protected Sub Cleanup()
      ' The null check covers Dispose before any Open, when no store exists yet.
      If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the SQL text and marks the reader as not disposed ahead of a new Open.
    ''' </summary>
    Private Sub Initialize()
      m_Disposed = False
      'Client
      scmdbuf = ""
      m_WhereString = ""

    End Sub

#End Region

  End Class

End Namespace
