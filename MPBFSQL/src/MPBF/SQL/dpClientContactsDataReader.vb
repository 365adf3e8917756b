' Reads one client's contact rows, each joined to that client's FriendlyClientID and
' PreferredName, from SQL Server through a Deklarit DataStore. Open rebuilds the data store and
' ORDER BY text, builds a SELECT from the current Filter and a single @ClientGUID parameter, and
' returns a reader that closes its connection when it is closed. Order and Filter must be set
' before Open to take effect. Dispose or Close closes the reader, then the connection, then
' disposes the store.
Imports Deklarit.Data
Imports System.Data.SqlClient

Namespace MPBF.SQL
Public Class dpClientContactsDataReader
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
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmContactsSelect3 As ReadWriteCommand
    Private ContactsSelect3 As IDataReader

    Public Enum Attribute As Integer
        ClientGUID = 0
        ContactGUID
        ContactTypeID
        ContactDate
        ContactTime
        MessageDetail
        LetterID
        SMSMsgID
        SMSSessionID
        SMSResult
        FriendlyClientID
        PreferredName
    End Enum

    ''' <summary>
    ''' Indexed by the Attribute enum's value, so entries must stay in the enum's order; TM1 is the
    ''' Contacts table and T2 is the joined Client table.
    ''' </summary>
    Private Shared attributeNames As String() = {
        "TM1.[ClientGUID]",
        "TM1.[ContactGUID]",
        "TM1.[ContactTypeID]",
        "TM1.[ContactDate]",
        "TM1.[ContactTime]",
        "TM1.[MessageDetail]",
        "TM1.[LetterID]",
        "TM1.[SMSMsgID]",
        "TM1.[SMSSessionID]",
        "TM1.[SMSResult]",
        "T2.[FriendlyClientID]",
        "T2.[PreferredName]"
    }

    Public Sub New()
        Init_order_Contacts()
        ' Open recomputes both strings, so changes made to Order after construction still apply.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Private Sub init_reader()

        ' Only a store not yet disposed is released here, because Dispose does nothing once
        ' m_Disposed is set.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False


    End Sub

    Public Function Open(ByVal clientGUID As Guid) As IDataReader


        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        ' filterString is Nothing until Filter is set, and concatenation treats Nothing as empty,
        ' so only the ClientGUID condition remains.
        m_WhereString = " WHERE " & filterString & "  TM1.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT TM1.[ClientGUID], TM1.[ContactGUID], TM1.[ContactTypeID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[LetterID], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Contacts] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & " " & orderString & "  "

        cmContactsSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so index 0 below is always
        ' @ClientGUID.
        If cmContactsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))

        End If
        cmContactsSelect3.SetParameter(0, clientGUID)
        cmContactsSelect3.ErrorMask = cmContactsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.Lock
        ' CloseConnection ties the connection's lifetime to the returned reader, so the caller
        ' closing the reader also releases the connection.
        ContactsSelect3 = cmContactsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ContactsSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before any close so that repeated calls do nothing, and the nested
        ' Finally blocks still close the connection and dispose the store if an earlier close
        ' throws.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ContactsSelect3 IsNot Nothing Then ContactsSelect3.Close()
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
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' An Attribute value outside 0 to 11 has no entry and throws IndexOutOfRangeException.
            Me.OrderAttributeString = dpClientContactsDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpClientContactsDataReader.attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' DESC is added when an attribute's own direction differs from AscendingOrder. For the default
    ''' order, True gives " ORDER BY  TM1.[ContactDate] DESC,  TM1.[ContactTime] DESC" and False
    ''' gives " ORDER BY  TM1.[ContactDate],  TM1.[ContactTime]". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Attribute As OrderAttribute
        Dim resultOrderString As String = ""
        Dim firstComma As String = ""

        If ListOrder.Count > 0 Then
            firstComma = " ORDER BY "
        End If

        For Each Attribute In ListOrder
            If Attribute.OrderAttributeAscending = AscendingOrder Then
                resultOrderString = resultOrderString & firstComma & " " & Attribute.OrderAttributeString
            Else
                resultOrderString = resultOrderString & firstComma & " " & Attribute.OrderAttributeString & " DESC"
            End If
            firstComma = ", "
        Next
        Return resultOrderString
    End Function


    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            filterCondition = value
            ' Initialize does not reset filterString, so a filter stays in force for every later
            ' Open.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property

    ''' <summary>
    ''' By default the newest contacts come first, ordered by date and then by time within a date.
    ''' </summary>
    Private Sub Init_order_Contacts()
        Order = New ArrayList
        Dim orderAttribute1 As OrderAttribute
        orderAttribute1 = New OrderAttribute(Attribute.ContactDate, False)

        Order.Add(orderAttribute1)
        Dim orderAttribute2 As OrderAttribute
        orderAttribute2 = New OrderAttribute(Attribute.ContactTime, False)

        Order.Add(orderAttribute2)
    End Sub


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' Order and filter are left as they are; only the per-query text is cleared.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class
End Namespace
