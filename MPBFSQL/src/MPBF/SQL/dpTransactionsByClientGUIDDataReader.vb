' Reads one client's general ledger rows as a forward-only data reader, joining each row to the
' client's friendly ID. The sort order is configurable and an optional filter can narrow the rows.
' The constructor sets the default order and builds the order strings. Open recreates the data
' store, builds the SELECT from the filter string, the fixed client condition and the order
' clause, binds the GUID and executes. Set Order and Filter before Open, because Open reads both.
' Close and Dispose release the reader, the connection and the store, and m_Disposed makes
' repeated calls do nothing.
Imports System
Imports System.Data
Imports System.Collections
Imports vellaLix.MPBF
Imports Deklarit.Data

Namespace MPBF.SQL
Partial Public Class dpTransactionsByClientGUIDDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Holds OrderAttribute entries, and Open turns them into the ORDER BY text through
    ''' GetOrderString.
    ''' </summary>
    Private orderArray As ArrayList

    Private scmdbuf As String
    Dim m_WhereString As String
    Dim m_Disposed As Boolean
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmGeneralLedgerSelect3 As ReadWriteCommand
    Dim GeneralLedgerSelect3 As IDataReader

        ' Tri par défaut
        Sub New()
            Init_order_Generalledger()
            Me.orderString  = GetOrderString(Order, True)
            Me.reverseOrderString  = GetOrderString(Order, False)
        End Sub


        ' Prepare the dataReader
        Private Sub init_reader()
            ' A store left by an earlier Open is released first; if Close already ran, m_Disposed
            ' is true and Dispose returns without repeating the work.
            If dsDefault IsNot Nothing Then Dispose()
            Me.Initialize()
            Me.orderString  = GetOrderString(Order, True)
            Me.reverseOrderString  = GetOrderString(Order, False)
        ' A fresh DataStore is built on every Open from the configured connection string, so no
        ' store is reused between calls.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Resetting the flag lets the next Close or Dispose release what this Open creates.
            m_Disposed = False
        End Sub

        ' Open the dataReader
        Public Function Open(ByVal clientGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' When Filter was never set, filterString is Nothing, which VB concatenates as empty,
            ' giving " WHERE   TM1.[ClientGUID] = @ClientGUID".
            m_WhereString = " WHERE " & Me.filterString  & "  TM1.[ClientGUID] = @ClientGUID"
            scmdbuf = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLPaymentTypeGUID], TM1.[GLEntryCreatedBy], TM1.[GLLocationID], TM1.[GLPractitionerID], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[GLPaidByClientEntryTypeID], TM1.[InvoicePrinted], TM1.[InvoiceStatus], T2.[FriendlyClientID] FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & " " & Me.orderString  & "  "
            cmGeneralLedgerSelect3 = connDefault.GetCommand(scmdbuf, False)
            ' The parameter is added only when the returned command has none; SetParameter(0)
            ' below relies on @ClientGUID being the first parameter.
            If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmGeneralLedgerSelect3.SetParameter(0, clientGUID)
            cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.Lock
            ' With CloseConnection, closing the returned reader also closes the connection;
            ' callers should still call Close so the store is disposed.
            GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return GeneralLedgerSelect3
        End Function


        ' Close the dataReader
        Public Sub Close()
            Me.Dispose()
        End Sub

        ' La propriété permettant d'ajouter un attribut de tri
        Public Property Order() As ArrayList
            Get
                Return Me.orderArray
            End Get
            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set
        End Property

        ' La propriété permettant d'ajouter un filtre sur le datareader
        Public Property Filter() As String
            Get
                Return Me.filterCondition
            End Get
            Set(ByVal Value As String)
                Me.filterCondition = Value
                ' The SQL fragment is derived once here, so changing Filter after Open affects
                ' only the next Open.
                Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
            End Set
        End Property

    Private Sub Init_order_Generalledger()
        ' By default, rows are sorted by transaction date and time, with ascending set to False so
        ' the newest come first.
        Order = New ArrayList
        Order.Add(New OrderAttribute(vellaLix.MPBF.SQL.dpTransactionsByClientGUIDDataReader.Attribute.GLTransactionDateTime, False))
    End Sub

        ' Enum des attributs du datareader
        Public Enum Attribute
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

        ' Classe pour la gestion triée et asc, desc
        Public Class OrderAttribute

            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = ascending
                ' The enum value indexes attributeNames directly; for example
                ' GLTransactionDateTime is 2, giving "TM1.[GLTransactionDateTime]", so the enum
                ' and the array must keep the same order.
                Me.OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub

            Public Sub New(ByVal attributeName As Attribute)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub

        End Class

        ''' <summary>
        ''' Seventeen column expressions in the same order as the Attribute members; adding a column
        ''' needs an entry in both at the same position.
        ''' </summary>
        Private Shared attributeNames As String() = {
            "TM1.[GLGUID]", _
            "TM1.[ClientGUID]", _
            "TM1.[GLTransactionDateTime]", _
            "TM1.[GLTransactionTypeID]", _
            "TM1.[GLAmount]", _
            "TM1.[GLPaymentTypeGUID]", _
            "TM1.[GLEntryCreatedBy]", _
            "TM1.[GLLocationID]", _
            "TM1.[GLPractitionerID]", _
            "TM1.[GLTransactionNotes]", _
            "TM1.[GLPaymentBanked]", _
            "TM1.[GLPaymentBankedDate]", _
            "TM1.[GLID]", _
            "TM1.[GLPaidByClientEntryTypeID]", _
            "TM1.[InvoicePrinted]", _
            "TM1.[InvoiceStatus]", _
            "T2.[FriendlyClientID]" _
            }

        ' Nom de colonne SQL d'un attribut
        Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
            ' Takes its index from the enum value, so a value outside the enum's range throws an
            ' index error.
            Return attributeNames(attributeValue)
        End Function

        Protected Sub Cleanup()
            ' dsDefault keeps its reference after disposal, so the check in init_reader still sees
            ' it on the next Open.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub


        Public Sub Dispose() Implements IDisposable.Dispose
            If m_Disposed Then
                Return
            End If
            ' The flag is set before any release step, so a second call made during or after a
            ' failed close returns at once.
            m_Disposed = True
            ' The nested Try/Finally blocks make the connection close and Cleanup run even when
            ' closing the reader throws.
            Try
            If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close()
            Finally
            Try
            If connDefault IsNot Nothing Then connDefault.Close()
            Finally
            Cleanup()
            End Try
            End Try
        End Sub
End Class
End Namespace
