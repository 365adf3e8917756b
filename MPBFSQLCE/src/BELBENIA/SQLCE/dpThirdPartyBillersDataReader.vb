Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE
''' <summary>
''' Returns Client rows with [ClientEntryTypeID] = 3 as a live IDataReader. Dispose or Close must
''' follow Open to release the reader, connection and data store.
''' </summary>
Public Class dpThirdPartyBillersDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    ' The list of the table attributes
    Private Shared attributeNames() As String = _
        {"[ClientGUID]", "[FirstName]", "[LastName]", "[PreferredPaymentTypeGUID]", "[ClientEntryTypeID]", "[Notes]"}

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

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' attributeNames is indexed by the Attribute value, so the array and the enum must
            ' list columns in the same order.
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub
    End Class

    Public Sub New()
        Init_order_Client()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Filter and Order are read when Open runs, so set them before calling it. Later changes
        ' do not affect a reader already returned.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' Setup the implicit Deklarit.Data.DataStore from Default
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' We are not disposed
        m_Disposed = False
    End Sub

    ' Returns the Client records correponding to the Client table corresponding to the filter condition.
    Function Open() As IDataReader
        ' Initialise the data reader
        init_reader()
        ' Get a Database Connection
        connDefault = dsDefault.GetReadWriteConnection()
        ' The filter text goes in verbatim before the fixed condition, so it must be empty or end
        ' in a connector such as "and". An unset Filter is Nothing, which & treats as "".
        Me.m_WhereString = " WHERE " & filterString & "  [ClientEntryTypeID] = 3"
        scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [PreferredPaymentTypeGUID], [ClientEntryTypeID], [Notes] FROM [Client]" & Me.m_WhereString & " " & orderString & "  "
        cmClientSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or CType(1, ErrorMask)
        ClientSelect3 = cmClientSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return (ClientSelect3)
    End Function

    ' This section contains the explicited Dispose method
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set first, so a repeated Dispose does nothing. The reader and connection are
        ' Nothing until Open, and are then skipped.
        If (m_Disposed = False) Then
            m_Disposed = True
            ' The nested Finally blocks release the data store even if closing the reader or
            ' connection throws.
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

#Region "Transaction Management"
    Private connDefault As ReadWriteConnection
#End Region

    Public Sub Close()
        Dispose()
    End Sub

    Private dsDefault As DataStore

    '<summary>
    'This section contains the orders components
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
        ' Example: LastName then FirstName, both ascending, give " ORDER BY  [LastName],
        ' [FirstName]" with True, and both get DESC with False. An empty list gives "".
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

#Region "Filter Management"
    ' This method gets or sets the filter condition for the generated SQL SELECT Statement.
    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get

        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
#End Region

    'This method defines the default order
    Private Sub Init_order_Client()
        Me.Order = New ArrayList
        Me.Order.Add(New OrderAttribute(Attribute.ClientEntryTypeID, True))
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function

    Protected Sub Cleanup()
        ' Release the Database Connection and implicit Deklarit.Data.DataStore
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

#Region "Command declaration"
    Private cmClientSelect3 As ReadWriteCommand
    Private ClientSelect3 As IDataReader
#End Region
End Class
End Namespace
