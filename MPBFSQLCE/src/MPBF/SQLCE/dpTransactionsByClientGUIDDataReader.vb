' Reads the general-ledger rows of one client, each joined with that client's FriendlyClientID,
' through a Deklarit DataStore over SQL Server CE. A caller may set Filter and Order first, then
' call Open. Open rebuilds the ORDER BY text from Order, creates a new DataStore and connection,
' binds the client GUID to the one '?' placeholder, and returns a reader that closes its
' connection when it is closed. Dispose or Close closes the reader, then the connection, then
' disposes the store, and each step still runs if the one before it throws.
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class dpTransactionsByClientGUIDDataReader
    Implements IDisposable

    ' Nested Types
    Public Enum Attribute
        ''' <summary>
        ''' The numeric value of each member indexes attributeNames, so the two must stay in the
        ''' same order. For example, GLTransactionDateTime is 2 and maps to
        ''' "T1.[GLTransactionDateTime]".
        ''' </summary>
        GLGUID
        ClientGUID
        GLTransactionDateTime
        GLTransactionTypeID
        GLAmount
        GLPaymentTypeGUID
        GLEntryCreatedBy
        GLLocationID
        GLPractitionerID
        GLTransactionNotes
        GLPaymentBanked
        GLPaymentBankedDate
        GLID
        GLPaidByClientEntryTypeID
        InvoicePrinted
        InvoiceStatus
        FriendlyClientID
    End Enum

    ' calculated filter
    Dim filterCondition As String
    ''' <summary>
    ''' Holds the text QueryHelper builds from Filter, and Open places it directly before the
    ''' ClientGUID condition. If Filter is never set it stays Nothing, which concatenates as empty
    ''' and leaves only the client condition.
    ''' </summary>
    Dim filterString As String
    Dim filterStringCond As String


    Private Sub init_reader()
        ' Releases the previous reader, connection and store before they are replaced. After an
        ' earlier Dispose, m_Disposed makes this call return at once.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        ' Reusable ORDER BY strings.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Cleared so the next Dispose releases this new store instead of returning early.
        m_Disposed = False
    End Sub
    ' Methods
    ' dataReader class constructor
    Public Sub New()
        ' Set default Order List

        Init_order_Generalledger()
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)


    End Sub

    ' Methods
    ' dataReader open method
    Public Function Open(ByVal clientGUID As System.Guid) As System.Data.IDataReader
        init_reader()

        ' The following objects will be used to instantiate a reader
        ' for each table in the join.
        connDefault = dsDefault.GetReadWriteConnection

        ' Set the WHERE string to filter according to the tables participating
        ' in the join and the user-supplied filter condition.
        m_WhereString = " WHERE " + filterString + "  T1.[ClientGUID] = ?"

        ' Setup the command for the given query.
        scmdbuf = "SELECT T1.[GLGUID], T1.[ClientGUID], T1.[GLTransactionDateTime], T1.[GLTransactionTypeID], T1.[GLAmount], T1.[GLPaymentTypeGUID], T1.[GLEntryCreatedBy], T1.[GLLocationID], T1.[GLPractitionerID], T1.[GLTransactionNotes], T1.[GLPaymentBanked], T1.[GLPaymentBankedDate], T1.[GLID], T1.[GLPaidByClientEntryTypeID], T1.[InvoicePrinted], T1.[InvoiceStatus],  T2.[FriendlyClientID] FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "

        ' Create the command.
        ' Execute the command.
        cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, and it is then bound by position
        ' 0 to the single '?' in the WHERE text.
        If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))

        End If
        cmGeneralLedgerSelect3.SetParameter(0, clientGUID)

        cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.DoesNotExist

        ' With CloseConnection, closing the returned reader also closes connDefault.
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return GeneralLedgerSelect3

    End Function
    ' Methods
    ' dataReader close method
    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed Then
            Exit Sub
        End If

        ' Set before any cleanup runs, so a repeated or re-entrant call returns immediately.
        m_Disposed = True

        ' The nested Try/Finally blocks make the connection close and the store dispose run even
        ' when closing the reader throws.
        Try
            If Me.GeneralLedgerSelect3 IsNot Nothing Then Me.GeneralLedgerSelect3.Close()
        Finally
            Try
                If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
            Finally
                Me.Cleanup()
            End Try
        End Try

    End Sub
    ' Methods
    ' dataReader close method
    Public Sub Close()
        Dispose()
    End Sub
    ' Methods
    ' OrderAttribute class
    Public Class OrderAttribute

        Public OrderAttributeName As dpTransactionsByClientGUIDDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ' Methods
        ' OrderAttribute class constructor
        Public Sub New(ByVal attributeName As dpTransactionsByClientGUIDDataReader.Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            ' The column text is found by using the enum's integer value as an index into
            ' attributeNames.
            Me.OrderAttributeString = dpTransactionsByClientGUIDDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

        ' Methods
        ' OrderAttribute class constructor
        Public Sub New(ByVal attributeName As dpTransactionsByClientGUIDDataReader.Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpTransactionsByClientGUIDDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

    End Class


    ' Properties
    ' Order Property
    ' Use this to specify the sort order
    Public Property Order() As System.Collections.ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property


    ' Methods
    ' GetOrderString method (supports the Order property)
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As dpTransactionsByClientGUIDDataReader.OrderAttribute
        Dim ordercommand As String = ""
        Dim separator As String = ""

        ' An empty list gives an empty string, so the query has no ORDER BY clause.
        If (ListOrder.Count > 0) Then
            separator = " ORDER BY "
        End If

        ' Each item must be an OrderAttribute, or the implicit cast in For Each fails.
        For Each oa In ListOrder
            ' DESC is added when the attribute's direction differs from AscendingOrder. With the
            ' default descending date order, True gives " ORDER BY  T1.[GLTransactionDateTime]
            ' DESC" and False gives the same text without DESC.
            If oa.OrderAttributeAscending = AscendingOrder Then
                ordercommand = ordercommand + separator + " " + oa.OrderAttributeString
            Else
                ordercommand = ordercommand + separator + " " + oa.OrderAttributeString + " DESC"
            End If

            separator = ", "
        Next

        Return ordercommand
    End Function

    '
    ' Filter property
    '
    '   This property allows the programmer to specify a WHERE filter
    '   for the data reader.
    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            ' The WHERE fragment is built as soon as Filter is set, so Open uses the latest value.
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    Private Sub Init_order_Generalledger()
        Me.Order = New ArrayList

        ' The default order is newest transaction date first.
        Me.Order.Add(New OrderAttribute(Attribute.GLTransactionDateTime, False))
    End Sub


    ' GetAttributeName property (static)
    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(attributeValue)

    End Function

    ' Variables
    Dim orderString As String
    Dim reverseOrderString As String
    Dim orderArray As ArrayList
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim m_Disposed As Boolean
    ' Attribute names for the data reader (used in GetAttributeName).
    Private Shared attributeNames As String() = New String() {"T1.[GLGUID]", "T1.[ClientGUID]", "T1.[GLTransactionDateTime]", "T1.[GLTransactionTypeID]", "T1.[GLAmount]", "T1.[GLPaymentTypeGUID]", "T1.[GLEntryCreatedBy]", "T1.[GLLocationID]", "T1.[GLPractitionerID]", "T1.[GLTransactionNotes]", "T1.[GLPaymentBanked]", "T1.[GLPaymentBankedDate]", "T1.[GLID]", "T1.[GLPaidByClientEntryTypeID]", "T1.[InvoicePrinted]", "T1.[InvoiceStatus]", "T2.[FriendlyClientID]"}
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect3 As System.Data.IDataReader

    Protected Sub Cleanup()
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the per-open query text and the disposed flag before a new query is built.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""

    End Sub

End Class
End Namespace
