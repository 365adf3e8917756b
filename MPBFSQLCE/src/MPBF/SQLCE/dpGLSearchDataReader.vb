' Builds the GeneralLedger-to-Client search query and returns a live IDataReader over it. The
' query filters by transaction type, with optional GLID and GLGUID filters. Open first runs
' init_reader, which disposes any earlier reader and data store and creates a fresh store; it then
' assembles the SQL and runs it. The Order list, mapped through attributeNames, supplies any ORDER
' BY clause. The caller reads the returned reader and then calls Close or Dispose, which releases
' the reader, the connection and the store.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Utils.StringUtil
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports vellaLix.MPBF.SqlCe
Imports System.Resources

Namespace MPBF.SQLCE
Public Class dpGLSearchDataReader
    Implements IDisposable

#Region "Protected fields declaration"
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
#End Region 'Protected fields declaration

#Region "Private fields declaration"
    Private scmdbuf As String
    Private sWhereString As String
    ''' <summary>
    ''' Set by Dispose so repeat calls do nothing, and reset to False by init_reader so the next
    ''' Open can be released again.
    ''' </summary>
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmGeneralLedgerSelect3 As ReadWriteCommand
    Private GeneralLedgerSelect3 As IDataReader
#End Region 'Private fields declaration

#Region "Constructor"
    ''' <summary>
    ''' Order starts empty and no data store exists until Open is called.
    ''' </summary>
    Public Sub New()
        Init_order_Generalledger()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub 'New
#End Region 'Constructor

#Region "Initialize"
    Private Sub init_reader()
        ' A reader left open by an earlier Open is closed here before its store is replaced, so
        ' calling Open twice never leaves two readers alive.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub 'init_reader
#End Region 'Initialize

#Region "Open"
    Public Function Open(ByVal gLTransactionTypeID As Integer, _
     ByVal gLID As Integer, _
     ByVal gLGUID As System.Guid) As IDataReader

        Me.init_reader()

        ' No transaction is passed, so the reader runs on its own connection rather than one taken
        ' from a transaction.
        connDefault = dsDefault.GetReadWriteConnection()

        scmdbuf = "SELECT T1.[GLGUID], T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[GLAmount], T1.[GLID], T1.[GLTransactionDateTime], T1.[GLTransactionTypeID] FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
        ' Filter values are written into the SQL text rather than bound as parameters; the
        ' transaction type condition is always present.
        scmdbuf += " WHERE (T1.[GLTransactionTypeID] = " + Deklarit.Utils.StringUtil.Str(gLTransactionTypeID, 5, 0) + ")"


        sWhereString = ""
        ' A GLID of 0 means no GLID filter.
        If gLID <> 0 Then
            sWhereString = sWhereString + " and (T1.[GLID] = " + Deklarit.Utils.StringUtil.Str(gLID, 5, 0) + ")"
        End If
        ' Guid.Empty means no GLGUID filter.
        If Not Guid.Empty.Equals(gLGUID) Then
            sWhereString = sWhereString + " and (T1.[GLGUID] = '" + gLGUID.ToString() + "')"
        End If
        scmdbuf += sWhereString

        ' An ORDER BY is appended only when Order produced a non-blank clause. With the default
        ' empty Order, row order is left to the database.
        If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf += orderString
        End If

        cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf, False)

        cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.DONT_REPORT
        ' CloseConnection makes closing the reader also close its connection; Dispose still closes
        ' the connection itself in case the reader was never obtained.
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return GeneralLedgerSelect3
    End Function 'Open
#End Region 'Open

#Region "Dispose"
    ''' <summary>
    ''' The nested Finally blocks make the connection close and the store disposal run even if
    ''' closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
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

        End If
    End Sub
#End Region 'Dispose

#Region "Close"
    Public Sub Close()
        Dispose()
    End Sub
#End Region 'Close

#Region "Order Property"
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property
#End Region 'Order Property

#Region "GetOrderString"
    ''' <summary>
    ''' Example: Order holding LastName ascending and GLAmount descending gives " ORDER BY
    ''' T2.[LastName],  T1.[GLAmount] DESC" when AscendingOrder is True. When it is False, every
    ''' direction flips, giving "T2.[LastName] DESC" and a plain "T1.[GLAmount]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orstr As String = ""
        Dim space As String = ""
        Dim orderItem As OrderAttribute

        If ListOrder.Count > 0 Then
            space = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                orstr = String.Concat(orstr, space, " ", orderItem.OrderAttributeString)
            Else
                orstr = String.Concat(orstr, space, " ", orderItem.OrderAttributeString, " DESC")
            End If
            space = ", "
        Next

        Return orstr
    End Function 'GetOrderString
#End Region 'GetOrderString

#Region "OrderAttribute Class"
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The enum value indexes attributeNames directly, so both must list the columns in the
            ' same order.
            Me.OrderAttributeString = dpGLSearchDataReader.attributeNames(Me.OrderAttributeName)
        End Sub 'New


        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpGLSearchDataReader.attributeNames(Me.OrderAttributeName)
        End Sub 'New
    End Class
#End Region 'OrderAttribute Class

#Region "Init_order_Generalledger"
    Private Sub Init_order_Generalledger()
        Order = New ArrayList
    End Sub 'Init_order_Generalledger
#End Region 'Init_order_Generalledger

#Region "GetAttributeName"
    ''' <summary>
    ''' Entries carry the T1 and T2 aliases used in Open's query, so they only work inside that
    ''' query.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"T1.[GLGUID]", "T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "T1.[GLAmount]", "T1.[GLID]", "T1.[GLTransactionDateTime]", "T1.[GLTransactionTypeID]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region 'GetAttributeName

#Region "Cleanup"
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region 'Cleanup

#Region "Initialize"
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        sWhereString = ""
    End Sub 'Initialize
#End Region 'Initialize

#Region "Enums"
    Public Enum Attribute As Integer
        GLGUID = 0
        ClientGUID = 1
        FirstName = 2
        LastName = 3
        GLAmount = 4
        GLID = 5
        GLTransactionDateTime = 6
        GLTransactionTypeID = 7
    End Enum 'Attribute
#End Region 'Enums
End Class
End Namespace
