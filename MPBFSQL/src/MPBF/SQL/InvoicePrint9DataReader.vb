' Opens a forward-only reader over the addresses of one client, joining each Address row to its
' postcode, state region and address type. The caller may set Filter and Order first. Open then
' rebuilds the order clause, creates a new DataStore and connection, and runs a parameterised
' SELECT whose reader closes its connection when it is closed. The instance keeps the reader and
' connection so that Dispose or Close can release them, and each Open releases whatever an earlier
' Open left open.
Option Explicit On
Option Strict On


Imports System.Data.SqlClient
Imports Deklarit.Data
Imports MPConfiguration.Configuration

Namespace MPBF.SQL
Public Class InvoicePrint9DataReader
    Implements IDisposable
    ''' <summary>
    ''' Each member's ordinal indexes attributeNames, so the enum and that array must keep the same
    ''' order and length.
    ''' </summary>
    Public Enum Attribute
        ClientGUID                                       ' TM1.[ClientGUID]
        AddressGUID                                       ' TM1.[AddressGUID]
        AddressLine1                                       ' TM1.[AddressLine1]
        AddressLine2                                       ' TM1.[AddressLine2]
        AddressTypeGUID                                       ' TM1.[AddressTypeGUID]
        AddressType                                       ' T4.[AddressType]
        PostcodeGUID                                       ' TM1.[PostcodeGUID]
        Suburb                                       ' T2.[Suburb]
        Postcode                                       ' T2.[Postcode]
        StateID                                       ' T2.[StateID]
        StateRegion                                       ' T3.[StateRegion]
    End Enum

    ''' <summary>
    ''' One sort key: a column from Attribute plus its direction. OrderAttributeString is looked up
    ''' only in the constructors, so changing OrderAttributeName afterwards does not change the SQL.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAddressSelect3 As ReadWriteCommand
    Private AddressSelect3 As IDataReader

	''' <summary>
	''' Column expressions in Attribute order, using the aliases of the SELECT in Open: TM1 Address,
	''' T2 Postcode, T3 StateRegion, T4 AddressType.
	''' </summary>
	Private Shared attributeNames As String() = New String() { _
					"TM1.[ClientGUID]", _
					"TM1.[AddressGUID]", _
					"TM1.[AddressLine1]", _
					"TM1.[AddressLine2]", _
					"TM1.[AddressTypeGUID]", _
					"T4.[AddressType]", _
					"TM1.[PostcodeGUID]", _
					"T2.[Suburb]", _
					"T2.[Postcode]", _
					"T2.[StateID]", _
					"T3.[StateRegion]"}

	Public Sub New()
		MyBase.New()
        Init_order_Address()
        ' These strings are built again in init_reader, so an Order assigned after construction
        ' still takes effect at the next Open.
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    Private Sub init_reader()
        ' A second Open on the same instance first closes the earlier reader and connection and
        ' disposes the earlier DataStore. After an explicit Dispose, m_Disposed is already True
        ' and this call does nothing.
        If dsDefault IsNot Nothing Then Dispose()
        ' Initialize clears the m_Disposed flag that Dispose just set, so the resources of this
        ' Open are released by the next Dispose.
        Initialize()
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)

        Me.dsDefault = New DataStore(New SqlServer2005Handler, _
                    "System.Data.SqlClient", _
                    Configuration.ConnectionString(), _
                   DeklaritTransaction.TransactionSlotName)

        Me.m_Disposed = False

    End Sub

    Public Function Open(ByVal clientGUID As System.Guid) As IDataReader

        Init_reader()

        Me.connDefault = Me.dsDefault.GetReadWriteConnection()

        ' The filter text goes directly between WHERE and the ClientGUID test, with nothing added
        ' between them. With no Filter set, filterString is Nothing and concatenates as an empty
        ' string.
        Me.m_WhereString = " WHERE " & Me.filterString & "  TM1.[ClientGUID] = @ClientGUID"

        ' The INNER JOINs leave out any address whose postcode, state region or address type row
        ' is missing.
        Me.scmdbuf = "SELECT" & _
                        " TM1.[ClientGUID]" & _
                        ", TM1.[AddressGUID]" & _
                        ", TM1.[AddressLine1]" & _
                        ", TM1.[AddressLine2]" & _
                        ", TM1.[AddressTypeGUID]" & _
                        ", T4.[AddressType]" & _
                        ", TM1.[PostcodeGUID]" & _
                        ", T2.[Suburb]" & _
                        ", T2.[Postcode]" & _
                        ", T2.[StateID]" & _
                        ", T3.[StateRegion]" & _
                    " FROM ((([Address] TM1" & _
                        " INNER JOIN [Postcode] T2" & _
                            " ON T2.[PostcodeGUID] = TM1.[PostcodeGUID])" & _
                        " INNER JOIN [StateRegion] T3" & _
                            " ON T3.[StateID] = T2.[StateID])" & _
                        " INNER JOIN [AddressType] T4" & _
                            " ON T4.[AddressTypeGUID] = TM1.[AddressTypeGUID])" & _
                    Me.m_WhereString & _
                    " " & Me.orderString & _
                    "  "

        Me.cmAddressSelect3 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        ' The parameter is added only when the command has none, and its value is then set by
        ' position 0.
        If Me.cmAddressSelect3.IDbCommand.Parameters.Count = 0 Then
            Me.cmAddressSelect3.IDbCommand.Parameters.Add _
                    (Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        Me.cmAddressSelect3.SetParameter(0, clientGUID)
        Me.cmAddressSelect3.ErrorMask = Me.cmAddressSelect3.ErrorMask _
            Or CType(1, ErrorMask)

        ' With CloseConnection, closing the returned reader also closes the connection. Dispose
        ' closes this same reader, so the caller must finish reading before disposing this object.
        Me.AddressSelect3 = Me.cmAddressSelect3.ExecuteReader _
               (CommandBehavior.CloseConnection)
        Return Me.AddressSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The nested Finally blocks close the connection and dispose the DataStore even if closing
        ' the reader throws.
        If Not (Me.m_Disposed) Then
            Me.m_Disposed = True
            Try
                If Me.AddressSelect3 IsNot Nothing Then Me.AddressSelect3.Close()

            Finally
                Try
                    If Me.connDefault IsNot Nothing Then Me.connDefault.Close()

                Finally
                    Me.Cleanup()
                End Try
            End Try
        End If

    End Sub
    Public Sub Close()
        Me.Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property
    ''' <summary>
    ''' Example: Order holds ClientGUID ascending, then Suburb descending. With AscendingOrder True
    ''' this gives " ORDER BY  TM1.[ClientGUID],  T2.[Suburb] DESC", and with False it gives " ORDER
    ''' BY  TM1.[ClientGUID] DESC,  T2.[Suburb]". An empty list gives "", and a Nothing list throws
    ''' at Count.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Res As String = ""
        Dim Coma As String = ""
        Dim order As OrderAttribute
        If ListOrder.Count > 0 Then
            Coma = " ORDER BY "
        End If
        For Each order In ListOrder
            If order.OrderAttributeAscending = AscendingOrder Then
                Res = Res & Coma & " " & order.OrderAttributeString
            Else
                Res = Res & Coma & " " & order.OrderAttributeString & " DESC"
            End If
            Coma = ", "
        Next
        Return Res
    End Function

    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            ' Only the derived filterString is used in SQL. The getter returns the condition
            ' exactly as it was set.
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property

    Private Sub Init_order_Address()
        ' The default order is ClientGUID ascending, and this replaces any list assigned earlier.
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
       Return attributeNames(CInt(attribute))
    End Function

    ''' <summary>
    ''' dsDefault keeps its reference after disposal. init_reader therefore relies on m_Disposed to
    ''' avoid disposing it twice.
    ''' </summary>
    Protected Sub Cleanup()
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' Resets the per-Open state. The ORDER BY text is rebuilt separately in init_reader.
    ''' </summary>
    Private Sub Initialize()
        Me.m_Disposed = False
        Me.scmdbuf = ""
        Me.m_WhereString = ""
    End Sub

End Class
      
End Namespace
