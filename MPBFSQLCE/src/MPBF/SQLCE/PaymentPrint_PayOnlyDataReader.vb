' Reads a single general-ledger row by its GUID, joined to its client, the creating user and the
' payment type, and returns an open data reader. The constructor sets a default ascending sort on
' the ledger GUID. Order and Filter can be changed before Open, which builds a fresh data store
' and sort strings on every call. Open composes the SQL from the filter text, the GUID condition
' and the sort, then runs it so that closing the reader also closes the connection. Dispose and
' Close release the reader, then the connection, then the store, and each step still runs if an
' earlier one throws.
Imports Microsoft.VisualBasic
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF
Imports Deklarit
Namespace MPBF.SQLCE
Public Class PaymentPrint_PayOnlyDataReader
    Implements IDisposable
    Public Sub New()
        Init_order_Generalledger()
        ' reverseOrderString holds the same columns with every direction flipped, so an ascending
        ' entry becomes DESC.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    Public Enum Attribute
        GLGUID
        ClientGUID
        GLAmount
        GLTransactionDateTime
        GLPaymentTypeGUID
        PaymentType
        GLTransactionNotes
        GLEntryCreatedBy
        UserFirstname
        UserLastName
        GLLocationID
        GLID
        FriendlyClientID
    End Enum

    Private Sub init_reader()
        ' Opening again on the same instance first tears down the previous reader, connection and
        ' store.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' The sort strings are rebuilt here so that changes made to Order after construction take
        ' effect on each Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Reset so that the next Dispose performs teardown for this newly created store.
        m_Disposed = False
    End Sub
    Public Function Open(ByVal gLGUID As Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' The text from the Filter setter goes directly ahead of the GUID test, so it must form a
        ' valid prefix to it. An unset filter is Nothing and joins as an empty string.
        m_WhereString = " WHERE " & filterString & "  T1.[GLGUID] = ?"

        ' The first 13 columns follow the Attribute order. The client's name and reference columns
        ' come after them. The user and payment type joined here belong to the ledger row, not the
        ' client row.
        scmdbuf = "SELECT T1.[GLGUID], T1.[ClientGUID], T1.[GLAmount], T1.[GLTransactionDateTime], T1.[GLPaymentTypeGUID]" & _
            ", T4.[PaymentType], T1.[GLTransactionNotes], T1.[GLEntryCreatedBy], T3.[UserFirstname], T3.[UserLastName]" & _
            ", T1.[GLLocationID], T1.[GLID], T2.[FriendlyClientID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy" & _
            ", T2.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID, T2.[LastName], T2.[FirstName]" & _
            " FROM ((([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & _
            " LEFT JOIN [Users] T3 ON T3.[UserID] = T1.[GLEntryCreatedBy])" & _
            " LEFT JOIN [PaymentTypes] T4 ON T4.[PaymentTypeGUID] = T1.[GLPaymentTypeGUID])" & _
            m_WhereString & " " & orderString & "  "

        cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        ' The check leaves a single GLGUID parameter in place if the returned command already
        ' carries one.
        If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(new SqlCeParameter("GLGUID", SqlDbType.uniqueidentifier))
        End If

        ' The single positional ? placeholder is bound by index 0.
        cmGeneralLedgerSelect3.SetParameter(0, gLGUID)
        ' The Or keeps any bits already set in the mask and adds NoRowsAffected.
        cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.NoRowsAffected
        ' With CloseConnection, closing the returned reader also closes connDefault.
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Open = GeneralLedgerSelect3
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
        ' This guard turns repeated Dispose or Close calls into no-ops until init_reader clears
        ' the flag.
        If (Not m_Disposed) Then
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
    Public Sub Close()
        Dispose()
    End Sub
#Region "Order Property"
    ''' <summary>
    ''' The getter returns the live list, so adding entries to it changes the sort used by the next
    ''' Open.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is read from attributeNames using the enum's integer value.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    ''' <summary>
    ''' Example: for [GLGUID ascending, GLAmount descending] and True, the result is " ORDER BY
    ''' T1.[GLGUID],  T1.[GLAmount] DESC". With False, each entry whose flag differs gets DESC,
    ''' giving " ORDER BY  T1.[GLGUID] DESC,  T1.[GLAmount]". An empty list yields "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strReturn As String = ""
        Dim bFirst As Boolean
        Dim OrderAttribute As OrderAttribute
        Dim strOrder As String = ""
        If ListOrder.Count > 0 Then
            strOrder = " ORDER BY "
        End If
        bFirst = True
        For Each OrderAttribute In ListOrder
            If OrderAttribute.OrderAttributeAscending = AscendingOrder Then
                strReturn = strReturn & strOrder & " " & OrderAttribute.OrderAttributeString
            Else
                strReturn = strReturn & strOrder & " " & OrderAttribute.OrderAttributeString & " DESC"
            End If

            ' Every entry after the first is joined with a comma instead of repeating ORDER BY.
            strOrder = ", "
        Next
        GetOrderString = strReturn
    End Function
#End Region
#Region "Filter Property"
    Public Property Filter() As String
        Get
            Filter = filterCondition
        End Get
        Set(ByVal filterConditionValue As String)
            filterCondition = filterConditionValue
            ' The raw condition is kept for the getter, and the converted text is what Open
            ' inserts into the WHERE clause.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region

    Private Sub Init_order_Generalledger()
        ' The default sort is the ledger GUID, ascending.
        Order = New ArrayList()
        Order.Add(New OrderAttribute(Attribute.GLGUID, True))
    End Sub

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    '----------------------------------------------------------DataStores-------------------------------------------------------
    Private dsDefault As DataStore
    '----------------------------------------------------------Connections------------------------------------------------------
    Private connDefault As ReadWriteConnection
    '----------------------------------------------------------Commands----------------------------------------------------------
    Private cmGeneralLedgerSelect3 As ReadWriteCommand

    '-------------------------------------------------------SelectClause -----------------------------------------------

    Private GeneralLedgerSelect3 As IDataReader
    ''' <summary>
    ''' The entries line up one for one with the 13 Attribute members, in order. A new enum member
    ''' needs an entry at the same position, or the lookups throw an index error.
    ''' </summary>
    Private Shared attributeNames() As String = {"T1.[GLGUID]", "T1.[ClientGUID]", "T1.[GLAmount]", "T1.[GLTransactionDateTime]", "T1.[GLPaymentTypeGUID]", "T4.[PaymentType]", "T1.[GLTransactionNotes]", "T1.[GLEntryCreatedBy]", "T3.[UserFirstname]", "T3.[UserLastName]", "T1.[GLLocationID]", "T1.[GLID]", "T2.[FriendlyClientID]"}
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
    ''' <summary>
    ''' Only the store is disposed here, because Dispose has already closed the reader and the
    ''' connection.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the query text from any earlier Open before a new one is built.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
End Class
End Namespace
