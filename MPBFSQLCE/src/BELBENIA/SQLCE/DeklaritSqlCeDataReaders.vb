Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE
''' <summary>
''' Opens a forward-only reader over the client links of one appointment. The caller must call
''' Dispose or Close to release the reader, its connection and the data store.
''' </summary>
Public Class dpAppointmentClientsDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    Private scmdbuf As String
    Private m_WhereString As String

    Private m_Disposed As Boolean

    Dim dsDefault As Deklarit.Data.DataStore

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmAppointmentsSelect3 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect3 As System.Data.IDataReader

#Region "COMMON SECTION"

    ' INITIALIZE BLOCK 
    '''  DataReader constructor.
    Public Sub New()
        Init_order_Appointments()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub


    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Recomputed on every Open, so changes to Order made after construction apply.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        ' A new data store is created on every Open, and Cleanup disposes it. Each Open first
        ' releases the reader, connection and store of a previous Open, then replaces these fields.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    '''  Open the reader.
    Public Function [Open](ByVal appointmentGUID As System.Guid) As System.Data.IDataReader
        init_reader()
        ' Takes the connection without passing a transaction, unlike the data adapter.
        connDefault = dsDefault.GetReadWriteConnection()
        m_WhereString = " WHERE " + filterString + "  [AppointmentGUID] = ?"
        scmdbuf = "SELECT [AppointmentGUID], [ClientGUID] FROM [Appointments]" + m_WhereString + " " + orderString + "  "

        cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)

        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AppointmentGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAppointmentsSelect3.SetParameter(0, appointmentGUID)
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.EM_HasMoreRows

        ' With CloseConnection, closing the returned reader also closes its connection.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Open = AppointmentsSelect3
    End Function

    '''  Close the reader. Necessary to call if transaction is used.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' m_Disposed is set before anything is closed, so a second call, such as Close followed by
        ' Dispose, does nothing. The nested Finally blocks make the connection close and Cleanup
        ' run even if closing the reader throws. Fields still Nothing, before any Open, are skipped.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    '''  Close the reader. Necessary to call if transaction is used.
    Public Sub Close()
        Dispose()
    End Sub

    '''  Property to set and get the order of the reader
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    '''  Function to get the ORDER BY statement in SQL.
    Public Shared Shadows Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ItemOrder As OrderAttribute
        Dim StringOrder As String = ""
        Dim Comma As String = ""
        If ListOrder.Count > 0 Then
            Comma = " ORDER BY "
        End If
        For Each ItemOrder In ListOrder
            If (ItemOrder.OrderAttributeAscending = AscendingOrder) Then
                StringOrder = StringOrder + Comma + " " + ItemOrder.OrderAttributeString
            Else
                StringOrder = StringOrder + Comma + " " + ItemOrder.OrderAttributeString + " DESC"
            End If
            Comma = ", "
        Next ItemOrder
        Return StringOrder
    End Function

    '''  Property to get and set filter string. The Filter string must have the same syntax as the WHERE clause in SQL.
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property

    '''  Set the row order.
    Private Sub Init_order_Appointments()
        Me.Order = New System.Collections.ArrayList()
        Me.Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
    End Sub

    ''''''' Classes and Enumerations
    '''  Attributes in Appointments
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Public Enum Attribute
        AppointmentGUID
        ClientGUID
    End Enum
    ''' <summary>
    ''' Same order as the Attribute enum, so keep both in step.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"[AppointmentGUID]", "[ClientGUID]"}

    '''  Get attribute name.
    Public Shared Function GetAttributeName(ByVal attributeItem As Attribute) As String
        Return attributeNames(attributeItem)
    End Function

    '''  Cleanup the data store object.
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    '''  Initialize the variables.
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

#End Region


End Class

''' <summary>
''' Opens a reader over the saleable items together with each item's account name. The caller must
''' call Dispose or Close to release the reader, connection and data store.
''' </summary>
Public Class dpAccountItemsDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    Private scmdbuf As String
    Private m_WhereString As String

    Private m_Disposed As Boolean

    Dim dsDefault As Deklarit.Data.DataStore

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmItemsSelect3 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect3 As System.Data.IDataReader

#Region "COMMON SECTION"

    ' INITIALIZE BLOCK 
    '''  DataReader constructor.
    Public Sub New()
        Init_order_Items()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub


    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Recomputed on every Open, so changes to Order made after construction apply.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    '''  Open the reader.
    Public Function [Open]() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' Only rows with IsSaleable = 1 are returned. Filter text goes directly in front of that
        ' condition and can only narrow the result.
        m_WhereString = " WHERE " + filterString + "  T1.[IsSaleable] = 1"
        ' The LEFT JOIN keeps items whose AccountGUID has no matching account, and AccountName is
        ' then DBNull.
        scmdbuf = "SELECT T1.[AccountGUID], T2.[AccountName], T1.[ItemGUID], T1.[ItemCode], T1.[ItemDescription], T1.[ItemLongDescription], T1.[ItemSellPrice], T1.[GSTApplicable], T1.[IsConsultationType], T1.[IsSaleable], T1.[SellPriceIncludesGST] FROM ([Items] T1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = T1.[AccountGUID])" + m_WhereString + " " + orderString + "  "

        cmItemsSelect3 = connDefault.GetNewCommand(scmdbuf, False)

        ' No parameters are bound because this query has no '?' placeholders.
        cmItemsSelect3.ErrorMask = cmItemsSelect3.ErrorMask Or ErrorMask.EM_HasMoreRows

        ItemsSelect3 = cmItemsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Open = ItemsSelect3
    End Function

    '''  Close the reader. Necessary to call if transaction is used.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' m_Disposed is set first, so a repeated call does nothing. The nested Finally blocks
        ' close the connection and dispose the store even if closing the reader throws.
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

    '''  Close the reader. Necessary to call if transaction is used.
    Public Sub Close()
        Dispose()
    End Sub

    '''  Property to set and get the order of the reader
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    '''  Function to get the ORDER BY statement in SQL.
    Public Shared Shadows Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ItemOrder As OrderAttribute
        Dim StringOrder As String = ""
        Dim Comma As String = ""
        If ListOrder.Count > 0 Then
            Comma = " ORDER BY "
        End If
        For Each ItemOrder In ListOrder
            If (ItemOrder.OrderAttributeAscending = AscendingOrder) Then
                StringOrder = StringOrder + Comma + " " + ItemOrder.OrderAttributeString
            Else
                StringOrder = StringOrder + Comma + " " + ItemOrder.OrderAttributeString + " DESC"
            End If
            Comma = ", "
        Next ItemOrder
        Return StringOrder
    End Function

    '''  Property to get and set filter string. The Filter string must have the same syntax as the WHERE clause in SQL.
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property

    '''  Set the row order.
    Private Sub Init_order_Items()
        ' The list starts empty, so by default no ORDER BY is added and rows come back in whatever
        ' order the database returns.
        Me.Order = New System.Collections.ArrayList()
    End Sub

    ''''''' Classes and Enumerations
    '''  Attributes in Items
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Public Enum Attribute
        AccountGUID
        AccountName
        ItemGUID
        ItemCode
        ItemDescription
        ItemLongDescription
        ItemSellPrice
        GSTApplicable
        IsConsultationType
        IsSaleable
        SellPriceIncludesGST
    End Enum

    ''' <summary>
    ''' These names carry the T1 and T2 aliases of the Open query, so they are valid only inside
    ''' that query. Their order must match the Attribute enum.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"T1.[AccountGUID]", "T2.[AccountName]", "T1.[ItemGUID]", "T1.[ItemCode]", "T1.[ItemDescription]", "T1.[ItemLongDescription]", "T1.[ItemSellPrice]", "T1.[GSTApplicable]", "T1.[IsConsultationType]", "T1.[IsSaleable]", "T1.[SellPriceIncludesGST]"}


    '''  Get attribute name.
    Public Shared Function GetAttributeName(ByVal attributeItem As Attribute) As String
        Return attributeNames(attributeItem)
    End Function

    '''  Cleanup the data store object.
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    '''  Initialize the variables.
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

#End Region

End Class
End Namespace
