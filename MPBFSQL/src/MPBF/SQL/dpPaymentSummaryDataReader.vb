' Runs one SQL Server query over the GeneralLedger table for transactions of type 1 and hands the
' caller a live data reader. Open rebuilds all state through init_reader, then builds the SELECT.
' It adds an optional inclusive date range, an optional banked or unbanked filter and the ORDER BY
' built from the Order list, then executes. The reader is opened with
' CommandBehavior.CloseConnection, so closing it also closes the connection. Close and Dispose
' close the reader, then the connection, then dispose the data store. Each Open first disposes
' whatever the previous Open left, so one instance holds at most one open reader.
Option Explicit On
Imports System
Imports System.Configuration
Imports System.Resources
Imports System.Security.Permissions
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data.exceptions
Imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF


Namespace MPBF.SQL

    Public Class dpPaymentSummaryDataReader
        Implements IDisposable

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        ''' <summary>
        ''' List of OrderAttribute items. It is empty after construction, so Open adds no ORDER BY
        ''' until the caller fills Order.
        ''' </summary>
        Private orderArray As ArrayList
        Private scmdbuf As String
        Private sWhereString As String
        Private dktmp_char3 As String
        Private dktmp_char4 As String
        ''' <summary>
        ''' Guards Dispose so its close steps run once per Open; init_reader clears it again.
        ''' </summary>
        Private m_Disposed As Boolean
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
        Private GeneralLedgerSelect3 As System.Data.IDataReader

        Public Sub New()
            Init_order_Generalledger()
            ' Computed here only so the strings exist before the first Open. Open recomputes them,
            ' so changes to Order made after construction still take effect.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' A store left by an earlier Open means its reader and connection may still be open,
            ' and Dispose closes them before the fields are overwritten. If that earlier run was
            ' already disposed, the guard flag makes this call do nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' A new store is made for each Open because Cleanup disposes the previous one.
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open( _
                    ByVal startDate As Date, _
                    ByVal endDate As Date, _
              ByVal bankedPayments As Boolean, _
              ByVal allPayments As Boolean) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            'This code is needed to prepare the select statement:
            scmdbuf = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLTransactionDateTime], TM1.[GLEntryCreatedBy], TM1.[GLPaymentTypeGUID], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLLocationID], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1"
            ' Every condition appended below starts with " and", which relies on this WHERE being
            ' present.
            scmdbuf = scmdbuf + " WHERE (TM1.[GLTransactionTypeID] = 1)"
            sWhereString = ""
            ' The date filter applies only when both dates are given. Passing DateTime.MinValue
            ' for either one drops the whole range, not just that bound. Both bounds are
            ' inclusive.
            If startDate <> DateTime.MinValue AndAlso endDate <> DateTime.MinValue Then
                ' A date that is not after 1753-01-01, the lowest SQL Server datetime, is replaced
                ' by that date as a style 112 literal. Later dates are formatted by TToC and
                ' parsed with style 120 (yyyy-mm-dd hh:mi:ss).
                sWhereString = sWhereString + " and (TM1.[GLTransactionDateTime] >= " + CStr(IIf(startDate > DateTimeUtil.YMDToD(1753, 1, 1), "convert( DATETIME,'" + DateTimeUtil.TToC(startDate, 10, 8, 0, 0) + "',120)", "convert( DATETIME, '17530101', 112 )")) + " and TM1.[GLTransactionDateTime] <= " + CStr(IIf(endDate > DateTimeUtil.YMDToD(1753, 1, 1), "convert( DATETIME,'" + DateTimeUtil.TToC(endDate, 10, 8, 0, 0) + "',120)", "convert( DATETIME, '17530101', 112 )")) + ")"
            End If

            ' When allPayments is True, bankedPayments is ignored. Otherwise bankedPayments False,
            ' for example, yields " and (TM1.[GLPaymentBanked] = 0)".
            If Not allPayments Then
                sWhereString = sWhereString + " and (TM1.[GLPaymentBanked] = " + CStr(IIf(bankedPayments, "1", "0")) + ")"
            End If

            scmdbuf = scmdbuf + sWhereString

            ' orderString is empty for an empty Order, so the query then has no ORDER BY and row
            ' order is left to the server.
            If orderString.TrimEnd(" ".ToCharArray()) <> "".TrimEnd(" ".ToCharArray()) Then
                scmdbuf = scmdbuf + orderString
            End If

            Try
                cmGeneralLedgerSelect3 = connDefault.GetCommand(scmdbuf, False)
                cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.SuppressNoRecordFound
                ' CloseConnection ties the connection to the reader, so a caller who only closes
                ' the returned reader still releases the connection.
                GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            Catch
                ' On failure the opened connection and store are released, and then the original
                ' exception is rethrown.
                Dispose()
                Throw
            End Try
            ' The caller reads from this reader, but the instance keeps its own reference, so
            ' Close or Dispose on this object also closes it.
            Return GeneralLedgerSelect3
        End Function

        ''' <summary>
        ''' The reader and connection are only set by Open, so those still Nothing are skipped. The flag
        ''' is set before closing, so a second call does nothing. The nested Finally blocks make the
        ''' connection close and Cleanup run even when an earlier Close throws.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Not (m_Disposed) Then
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

        ''' <summary>
        ''' Alias of Dispose for callers that use the Close pattern.
        ''' </summary>
        Public Sub Close()
            Dispose()
        End Sub

        ''' <summary>
        ''' Values match the column positions in the SELECT of Open and the indexes of
        ''' attributeNames, so an Attribute can serve as a reader ordinal.
        ''' </summary>
        Public Enum Attribute
            GLGUID = 0
            ClientGUID = 1
            GLAmount = 2
            GLTransactionDateTime = 3
            GLEntryCreatedBy = 4
            GLPaymentTypeGUID = 5
            GLTransactionNotes = 6
            GLID = 7
            GLLocationID = 8
            GLPaymentBanked = 9
            GLPaymentBankedDate = 10
            GLTransactionTypeID = 11
        End Enum

        ''' <summary>
        ''' One sort key holds the column, its direction and the SQL expression looked up from
        ''' attributeNames by the enum value. A value outside the enum range fails that lookup.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
            ''' <summary>
            ''' Defaults to ascending.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' When AscendingOrder is False every direction is flipped, which gives the reverse
        ''' ordering. Example: [GLAmount asc, GLID desc] with True gives " ORDER BY  TM1.[GLAmount],
        ''' TM1.[GLID] DESC", and with False gives " ORDER BY  TM1.[GLAmount] DESC,  TM1.[GLID]". An
        ''' empty list gives an empty string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim DeklaritTemporalVariable_1 As String
            Dim res As String
            Dim attributeOrder As OrderAttribute
            DeklaritTemporalVariable_1 = ""
            Dim connector As String = ""
            If ListOrder.Count > 0 Then
                connector = " ORDER BY "
            End If
            Dim DeklaritTemporalVariable_2 As IEnumerator = ListOrder.GetEnumerator
            Do While DeklaritTemporalVariable_2.MoveNext
                ' Each item must be an OrderAttribute, otherwise the cast throws.
                attributeOrder = CType(DeklaritTemporalVariable_2.Current, OrderAttribute)
                If attributeOrder.OrderAttributeAscending = AscendingOrder Then
                    DeklaritTemporalVariable_1 = DeklaritTemporalVariable_1 + connector + " " + attributeOrder.OrderAttributeString
                Else
                    DeklaritTemporalVariable_1 = DeklaritTemporalVariable_1 + connector + " " + attributeOrder.OrderAttributeString + " DESC"
                End If
                connector = ", "
            Loop
            res = DeklaritTemporalVariable_1
            Return res
        End Function

        Private Shared attributeNames() As String = {"TM1.[GLGUID]", "TM1.[ClientGUID]", "TM1.[GLAmount]", _
        "TM1.[GLTransactionDateTime]", "TM1.[GLEntryCreatedBy]", "TM1.[GLPaymentTypeGUID]", "TM1.[GLTransactionNotes]", _
        "TM1.[GLID]", "TM1.[GLLocationID]", "TM1.[GLPaymentBanked]", "TM1.[GLPaymentBankedDate]", "TM1.[GLTransactionTypeID]"}

        Private Sub Init_order_Generalledger()
            Order = New ArrayList()
        End Sub

        ''' <summary>
        ''' Returns the aliased column expression, e.g. Attribute.GLID gives "TM1.[GLID]".
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Dim res As String
            res = attributeNames(CType(attribute, Integer))
            Return res
        End Function

        Protected Sub Cleanup()
            ' The store reference is kept rather than cleared, which is why init_reader still
            ' finds it on the next Open.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            ' Resets the per-query buffers at the start of each Open.
            m_Disposed = False
            scmdbuf = ""
            sWhereString = ""
            dktmp_char3 = ""
            dktmp_char4 = ""
        End Sub
    End Class
End Namespace
