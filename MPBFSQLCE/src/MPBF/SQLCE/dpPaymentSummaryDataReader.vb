' Runs a read-only query over the GeneralLedger table through SQL Server Compact and hands the
' caller a live IDataReader. The rows always have GLTransactionTypeID 1, and they can be narrowed
' to an inclusive transaction-date range and to banked or unbanked payments. Open calls
' init_reader, which releases any earlier store, resets the query state and creates a new
' DataStore. Open then gets a connection, assembles the SQL text and executes it with
' CloseConnection. The caller reads the returned reader and then calls Close or Dispose, which
' closes the reader, the connection and the store in that order. Sort keys added to Order before
' Open become the ORDER BY clause; the list starts empty, so by default the rows come back
' unsorted.
Imports System.Resources
Imports Deklarit.Utils
Imports Deklarit.Data
Imports DeKlaritExpressions
Imports Deklarit
Imports DeklaritException

Namespace MPBF.SQLCE


Public Class dpPaymentSummaryDataReader
    Implements IDisposable

    Private filterCondition As String

    Private filterString As String

    Private filterStringCond As String

    Private orderString As String

    Private reverseOrderString As String

    Private orderArray As ArrayList

    ''' <summary>
    ''' Holds the SQL text that Open assembles; Initialize resets it to an empty string before each
    ''' query.
    ''' </summary>
    Private scmdbuf As String

    Private sWhereString As String

    Private dktmp_char3 As String

    Private dktmp_char4 As String

    ''' <summary>
    ''' Makes Dispose act only once per Open; init_reader clears it again so the same instance can
    ''' be reopened.
    ''' </summary>
    Private m_Disposed As Boolean

    Private dsDefault As DataStore

    Private connDefault As ReadWriteConnection

    Private cmGeneralLedgerSelect3 As ReadWriteCommand

    Private GeneralLedgerSelect3 As IDataReader

    ''' <summary>
    ''' Indexed by the Attribute enum value, so entries must stay in enum order; for example,
    ''' Attribute.GLAmount (2) maps to "[GLAmount]".
    ''' </summary>
    Private Shared attributeNames() As String = _
         { _
          "[GLGUID]", _
          "[ClientGUID]", _
          "[GLAmount]", _
          "[GLTransactionDateTime]", _
          "[GLEntryCreatedBy]", _
          "[GLPaymentTypeGUID]", _
          "[GLTransactionNotes]", _
          "[GLID]", _
          "[GLLocationID]", _
          "[GLPaymentBanked]", _
          "[GLPaymentBankedDate]", _
          "[GLTransactionTypeID]" _
          }

    Public Sub New()
        MyBase.New()
        Init_order_Generalledger()
        ' Order is empty at this point, so both strings are "" until Open recomputes them.
        Me.orderString = Me.GetOrderString(Me.Order, True)
        Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
    End Sub

    Private Sub init_reader()
        ' On a second Open this closes the previous reader, connection and store before their
        ' fields are replaced; on the first Open dsDefault is Nothing and this is skipped.
        If dsDefault IsNot Nothing Then Dispose()
        ' This method initializes the class but is shared as well
        ' with Open method that create a specific connection.
        Me.Initialize()
        ' Recomputed here so that keys added to Order after construction take effect.
        Me.orderString = Me.GetOrderString(Me.Order, True)
        Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
        Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Cleared after the Dispose above set it, so the next Dispose releases the new store.
        Me.m_Disposed = False
    End Sub


    Public Function Open( _
        ByVal startDate As DateTime, _
        ByVal endDate As DateTime, _
        ByVal bankedPayments As Boolean, _
        ByVal allPayments As Boolean _
    ) As IDataReader

        init_reader()

        ' Fetch a connection on the default DataStore.
        Me.connDefault = Me.dsDefault.GetReadWriteConnection()

        ' Prepare the statement.
        Me.scmdbuf = "SELECT [GLGUID], [ClientGUID], [GLAmount], [GLTransactionDateTime], [GLEntryCreatedBy], " & _
        "[GLPaymentTypeGUID], [GLTransactionNotes], [GLID], [GLLocationID], [GLPaymentBanked], " & _
        "[GLPaymentBankedDate], [GLTransactionTypeID] FROM [GeneralLedger]"


        Me.scmdbuf = Me.scmdbuf & " WHERE ([GLTransactionTypeID] = 1)"

        ' Prepare the Where part.
        Me.sWhereString = ""

        ' The date filter applies only when both bounds are set; if either is left at
        ' DateTime.MinValue, no date condition is added. Both bounds are inclusive.
        If startDate <> DateTime.MinValue AndAlso endDate <> DateTime.MinValue Then
            ' A bound on or before 1753-01-01 is written as convert(DATETIME,'17530101',112), the
            ' lowest SQL datetime; a later bound is formatted by TToC and quoted.
            Me.sWhereString = Me.sWhereString & " and (" & _
            "[GLTransactionDateTime] >= " & CType(IIf(startDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(startDate, 10, 8, 0, 0) & "'", "convert( DATETIME, '17530101', 112 )"), String) & _
            " and " & _
            "[GLTransactionDateTime] <= " & CType(IIf(endDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(endDate, 10, 8, 0, 0) & "'", "convert( DATETIME, '17530101', 112 )"), String) & ")"
        End If

        ' When allPayments is True, bankedPayments is ignored; otherwise True adds "= 1" and False
        ' adds "= 0".
        If Not allPayments Then
            Me.sWhereString = Me.sWhereString & " and ([GLPaymentBanked] = " & CType(IIf(bankedPayments, "1", "0"), String) & ")"
        End If

        Me.scmdbuf = Me.scmdbuf & Me.sWhereString

        If Me.orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
            Me.scmdbuf = Me.scmdbuf & Me.orderString
        End If

        Try
            Me.cmGeneralLedgerSelect3 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
            Me.cmGeneralLedgerSelect3.ErrorMask = Me.cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.NoErrors
            ' With CloseConnection, closing the returned reader also closes its connection.
            Me.GeneralLedgerSelect3 = Me.cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Catch
            ' On any failure this releases whatever was acquired and then rethrows the original
            ' exception.
            Me.Dispose()
            Throw
        End Try

        ' This is the same object held in GeneralLedgerSelect3, so calling Dispose on this
        ' instance closes the reader under the caller.
        Return GeneralLedgerSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            Try
                ' The nested Finally blocks still close the connection and dispose the store if
                ' closing the reader throws.
                If Me.GeneralLedgerSelect3 IsNot Nothing Then Me.GeneralLedgerSelect3.Close()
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

    Public Class OrderAttribute

        Public OrderAttributeName As dpPaymentSummaryDataReader.Attribute

        Public OrderAttributeAscending As Boolean

        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As dpPaymentSummaryDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As dpPaymentSummaryDataReader.Attribute)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Public Enum Attribute
        GLGUID
        ClientGUID
        GLAmount
        GLTransactionDateTime
        GLEntryCreatedBy
        GLPaymentTypeGUID
        GLTransactionNotes
        GLID
        GLLocationID
        GLPaymentBanked
        GLPaymentBankedDate
        GLTransactionTypeID
    End Enum
   
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' With AscendingOrder True each key keeps its own direction; with False every direction is
    ''' flipped. For keys GLID ascending and GLAmount descending, True gives " ORDER BY  [GLID],
    ''' [GLAmount] DESC" and False gives " ORDER BY  [GLID] DESC,  [GLAmount]". Each entry must be
    ''' an OrderAttribute, or the For Each cast fails.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As OrderAttribute
        Dim orderString As String = ""
        Dim sTempString As String = ""
        If ListOrder.Count > 0 Then
            sTempString = " ORDER BY "
        End If
  
        For Each oa In ListOrder
            If oa.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & sTempString & " " & oa.OrderAttributeString
            Else
                orderString = orderString & sTempString & " " & oa.OrderAttributeString & " " & "DESC"
            End If
            sTempString = ", "
        Next

        Return orderString
  
    End Function

    Private Sub Init_order_Generalledger()
        Me.Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As dpPaymentSummaryDataReader.Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Runs last in Dispose, after the reader and connection are closed.
    ''' </summary>
    Protected Sub Cleanup()
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        Me.m_Disposed = False
        Me.scmdbuf = ""
        Me.sWhereString = ""
        Me.dktmp_char3 = ""
        Me.dktmp_char4 = ""
    End Sub
End Class

End Namespace
