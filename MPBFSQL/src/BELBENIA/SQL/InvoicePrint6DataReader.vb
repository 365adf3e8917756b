' Opens a forward-only reader over the Client table that returns the GUID, first name, last name
' and friendly ID of the client whose GUID is passed in, narrowed by Filter and sorted by Order.
' Each Open disposes any previous reader, builds a fresh DataStore and connection, and composes
' the SELECT from the current filter and order strings. It hands back a reader that closes its
' connection when it is closed. Dispose or Close releases the reader, connection and store, and
' Order and Filter must be set before Open to take effect.
Imports System
Imports System.Collections
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports vellaLix.BELBENIA
Imports System.Resources

Namespace MPBF.SQL
    Public Class InvoicePrint6DataReader
        Implements IDisposable
        ''' <summary>
        ''' Each member's numeric value indexes attributeNames, so the enum and the array must stay
        ''' in the same order.
        ''' </summary>
        Public Enum Attribute
            ClientGUID
            FirstName
            LastName
            FriendlyClientID
        End Enum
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
        Private cmClientSelect3 As ReadWriteCommand
        Private ClientSelect3 As IDataReader
        ''' <summary>
        ''' Column expressions for the TM1 alias used in the SELECT, looked up by Attribute value.
        ''' </summary>
        Private Shared attributeNames As String() = {
                "TM1.[ClientGUID]", _
                "TM1.[FirstName]", _
                "TM1.[LastName]", _
                "TM1.[FriendlyClientID]"}

        ''' <summary>
        ''' One sort key: the chosen column, its direction, and the column expression looked up from
        ''' attributeNames when the key is constructed.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = InvoicePrint6DataReader.attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.New(orderAttributeName, True)
            End Sub
        End Class

        Public Sub New()
            Me.Init_order_Client()
            ' These are computed for the default ClientGUID-ascending order, and Open recomputes
            ' both strings, so later changes to Order are still honoured.
            Me.orderString = Me.GetOrderString(Me.Order, True)
            Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
        End Sub
        Private Sub init_reader()
            Me.Initialize()
            Me.orderString = Me.GetOrderString(Me.Order, True)
            Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
            Me.dsDefault = New DataStore(New SqlServer2005Handler(), _
               "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Me.m_Disposed = False
        End Sub
        ''' <summary>
        ''' The GUID is bound as a parameter, while Filter's processed text is placed into the WHERE
        ''' clause ahead of the GUID condition. The caller owns the returned reader, and closing it
        ''' also closes the connection because of CloseConnection.
        ''' </summary>
        Public Function Open(ByVal gLReferencedClientGUID As System.Guid) As IDataReader
            If dsDefault IsNot Nothing Then
                ' Reopening first releases the previous reader, connection and store; Dispose sets
                ' m_Disposed, which init_reader clears again so the new resources can be disposed
                ' later.
                Me.Dispose()
            End If
            Me.init_reader()
            Me.connDefault = Me.dsDefault.GetReadWriteConnection
            m_WhereString = " WHERE " + Me.filterString + "  TM1.[ClientGUID] = @GLReferencedClientGUID"
            scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName]," +
               " TM1.[FriendlyClientID]" +
               " FROM [Client] TM1" + m_WhereString + " " + orderString + "  "
            cmClientSelect3 = connDefault.GetCommand(scmdbuf, False)
            ' The parameter is added only when the command has none, so a command that already
            ' carries parameters does not get another; SetParameter then writes position 0.
            If cmClientSelect3.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect3.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@GLReferencedClientGUID", DbType.Guid))
            End If
            cmClientSelect3.SetParameter(0, gLReferencedClientGUID)
            cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or ErrorMask.NoDataFound
            ClientSelect3 = cmClientSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return ClientSelect3
        End Function
        ''' <summary>
        ''' Repeat calls do nothing because of the m_Disposed flag. The nested Finally blocks make
        ''' the connection close and the store disposal run even if closing the reader throws.
        ''' </summary>
        Public Sub Dispose() _
            Implements System.IDisposable.Dispose
            If m_Disposed Then
                Return
            End If
            m_Disposed = True
            Try
                If ClientSelect3 IsNot Nothing Then ClientSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Me.Cleanup()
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
        ''' Builds the ORDER BY clause, and passing False flips every key's direction to give the
        ''' reverse sort. With ClientGUID ascending and LastName descending, True gives " ORDER BY
        ''' TM1.[ClientGUID],  TM1.[LastName] DESC" and False gives " ORDER BY  TM1.[ClientGUID]
        ''' DESC,  TM1.[LastName]". An empty list yields an empty string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim strTempStringOrder As String = ""
            Dim strTempDelimiter As String = ""
            If (ListOrder.Count > 0) Then
                strTempDelimiter = " ORDER BY "
            End If
            Dim tempAttribute As OrderAttribute
            For Each tempAttribute In ListOrder
                If tempAttribute.OrderAttributeAscending = AscendingOrder Then
                    strTempStringOrder = strTempStringOrder & strTempDelimiter + " " + tempAttribute.OrderAttributeString
                Else
                    strTempStringOrder = strTempStringOrder & strTempDelimiter + " " + tempAttribute.OrderAttributeString + " DESC"
                End If
                strTempDelimiter = ", "
            Next
            Return strTempStringOrder
        End Function
        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                ' The raw condition is kept for the getter; the processed filterString is what
                ' Open places right after " WHERE ".
                filterCondition = Value
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property
        ''' <summary>
        ''' The default sort is ClientGUID ascending.
        ''' </summary>
        Private Sub Init_order_Client()
            Me.Order = New ArrayList
            Me.Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
        End Sub
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub
    End Class
End Namespace
