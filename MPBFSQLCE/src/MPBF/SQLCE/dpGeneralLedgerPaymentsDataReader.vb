' Opens a forward-only reader over GeneralLedgerPayment rows whose GLGUID equals a given GUID,
' with an optional extra Filter condition and ORDER BY text from Order, which defaults to GLGUID
' ascending. Each Open creates a new DataStore and connection and disposes the previous ones
' first. The returned reader closes its connection when it is closed, and Dispose or Close
' releases the reader, the connection and the DataStore once per Open.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQLCE
Namespace MPBF.SQLCE
Public Class dpGeneralLedgerPaymentsDataReader
  Inherits System.Object
  Implements IDisposable


  Public Sub New()
    MyBase.New()

    ' Sets the default GLGUID ascending order before the order strings are built.
    Init_order_Generalledgerpayment()
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
  End Sub

  Private Sub init_reader()
    ' Reopening releases the previous reader, connection and DataStore, so each instance holds one
    ' open reader at a time. Initialize then clears the disposed flag.
    If dsDefault IsNot Nothing Then Dispose()

    Initialize()

    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    m_Disposed = False

  End Sub
  Public Function Open(ByVal invoiceGUID As System.Guid) As System.Data.IDataReader

    init_reader()

    ' A plain connection, with no transaction passed.
    connDefault = dsDefault.GetReadWriteConnection()


    ' filterString goes just before the GLGUID test. With no Filter set it is Nothing, which
    ' concatenates as empty, giving " WHERE   [GLGUID] = ?".
    m_WhereString = " WHERE " & filterString & "  [GLGUID] = ?"

    scmdbuf = "SELECT [GeneralLedgerPaymentGUID], [GLGUID], [GLPaymentForGLGUID], [AmountPaid], [GeneralLedgerPaymentGST] FROM [GeneralLedgerPayment]" & m_WhereString & " " & orderString & "  "
    cmGeneralLedgerPaymentSelect3 = connDefault.GetNewCommand(scmdbuf, False)
    ' The parameter is added only when the new command has none, then bound by position to the
    ' single placeholder.
    If cmGeneralLedgerPaymentSelect3.IDbCommand.Parameters.Count = 0 Then
      cmGeneralLedgerPaymentSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceGUID", SqlDbType.UniqueIdentifier))
    End If
    cmGeneralLedgerPaymentSelect3.SetParameter(0, invoiceGUID)
    cmGeneralLedgerPaymentSelect3.ErrorMask = cmGeneralLedgerPaymentSelect3.ErrorMask Or CType(1, ErrorMask)
    ' Closing the returned reader also closes the connection.
    GeneralLedgerPaymentSelect3 = cmGeneralLedgerPaymentSelect3.ExecuteReader(CommandBehavior.CloseConnection)
    Return GeneralLedgerPaymentSelect3
  End Function
  ''' <summary>
  ''' The flag makes repeated calls do nothing until the next Open. The nested Finally blocks close
  ''' the connection and dispose the DataStore even if closing the reader throws.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    If m_Disposed = False Then
      m_Disposed = True
      Try
        If GeneralLedgerPaymentSelect3 IsNot Nothing Then GeneralLedgerPaymentSelect3.Close()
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
      Return orderArray
    End Get
    Set(ByVal Value As ArrayList)
      orderArray = Value
    End Set
  End Property

  Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    ' Example: with the default Order and True, this gives " ORDER BY  [GLGUID]"; with False it
    ' gives " ORDER BY  [GLGUID] DESC".
    Dim attOrder As OrderAttribute, orderString As String
    orderString = ""
    Dim sep As String = ""
    If ListOrder.Count > 0 Then sep = " ORDER BY "


    For Each attOrder In ListOrder
      If attOrder.OrderAttributeAscending = AscendingOrder Then
        orderString = orderString & sep & " " & attOrder.OrderAttributeString
      Else
        orderString = orderString & sep & " " & attOrder.OrderAttributeString & " DESC"
      End If
      sep = ", "
    Next

    Return orderString
  End Function

  ''' <summary>
  ''' Set before Open. The raw condition is kept, and the text from QueryHelper.AddFilterString is
  ''' inserted into the WHERE clause.
  ''' </summary>
  Public Property Filter() As String
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property

  Private Sub Init_order_Generalledgerpayment()

    Order = New ArrayList()
    Order.Add(New OrderAttribute(Attribute.GLGUID, True))

  End Sub

#Region " Field Attributes "

  ''' <summary>
  ''' The values index attributeNames, so both must keep the same order.
  ''' </summary>
  Enum Attribute
    GeneralLedgerPaymentGUID = 0
    GLGUID = 1
    GLPaymentForGLGUID = 2
    AmountPaid = 3
    GeneralLedgerPaymentGST = 4
  End Enum

  ' Define an OrderAttribute class
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String
    Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)

      OrderAttributeName = attributeName
      OrderAttributeAscending = ascending
      ' The column text is fixed at construction from attributeNames.
      OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

    End Sub
    Sub New(ByVal attributeName As Attribute)

      OrderAttributeName = attributeName
      OrderAttributeAscending = True
      OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

    End Sub
  End Class

  ' Array for table columns (Fields), used for mapping index to name
  Private Shared attributeNames() As String = New String() {"[GeneralLedgerPaymentGUID]", "[GLGUID]", "[GLPaymentForGLGUID]", "[AmountPaid]", "[GeneralLedgerPaymentGST]"}

  Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
    Return attributeNames(CType(attributeValue, Integer))
  End Function

#End Region

#Region " Cleanup "
  Protected Sub Cleanup()
    ' Checked for Nothing, so Dispose before any Open does not fail here.
    If dsDefault IsNot Nothing Then dsDefault.Dispose()

  End Sub


#End Region

#Region " Initialize Methods "
  Private Sub Initialize()

    m_Disposed = False
    scmdbuf = ""
    m_WhereString = ""

  End Sub


#End Region


  ' Internals
  Private filterCondition As String, filterString As String, filterStringCond As String
  Private orderString As String, reverseOrderString As String
  Private orderArray As ArrayList
  Private scmdbuf As String
  Private m_WhereString As String
  Private m_Disposed As Boolean
  ' DataStore and Connection
  Private dsDefault As Deklarit.Data.DataStore
  Private connDefault As Deklarit.Data.ReadWriteConnection


  ' Commands
  Private cmGeneralLedgerPaymentSelect3 As Deklarit.Data.ReadWriteCommand


  ' DataReaders
  Private GeneralLedgerPaymentSelect3 As System.Data.IDataReader


End Class
End Namespace
