' Runs a parameterized query that returns one client's referrals as a forward-only data reader.
' Each referral is joined to its client row and, when one exists, its referrer row. The
' constructor sets a default sort on referral date, newest first. Order and Filter may be changed
' before Open, because Open rebuilds the ORDER BY text from Order each time. Open creates a new
' data store, gets a connection and executes the command, and the caller reads the returned reader
' and then calls Close or Dispose to release the reader, connection and store.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DeKlarit
Imports Deklarit.Data

Namespace MPBF.SQL
    Public Class dpClientReferralsDataReader
        Implements IDisposable

        ''' <summary>
        ''' filterCondition keeps the raw text given to Filter, while filterString keeps what
        ''' QueryHelper.AddFilterString returned for it, which Open splices into the WHERE clause.
        ''' </summary>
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
        Private cmReferralSelect3 As ReadWriteCommand
        Private ReferralSelect3 As IDataReader

        Public Enum Attribute
            ReferralGUID
            ClientGUID
            ReferralDate
            ReferralDurationNoOfVisits
            EAPReferralQtyUsed
            EAPReferralNumber
            IsCurrentReferral
            ReferrerGUID
            FriendlyClientID
            PreferredName
        End Enum

        ''' <summary>
        ''' Indexed by the Attribute enum value, so the entries must stay in the enum's order; the
        ''' last two columns come from the joined Client table (T2).
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[ReferralGUID]", "TM1.[ClientGUID]", "TM1.[ReferralDate]", "TM1.[ReferralDurationNoOfVisits]", "TM1.[EAPReferralQtyUsed]", "TM1.[EAPReferralNumber]", "TM1.[IsCurrentReferral]", "TM1.[ReferrerGUID]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}

        Public Sub New()
            Call Init_order_Referral()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' Calling Open again on the same instance first disposes the previous reader,
            ' connection and store; m_Disposed is reset afterwards so the next Dispose is not
            ' skipped.
            If dsDefault IsNot Nothing Then Dispose()
            Call Initialize()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' A new store is built on every Open, bound to the configured connection string and
            ' the transaction slot.
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open(ByVal clientGUID As System.Guid) As System.Data.IDataReader
            Call init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' filterString is inserted verbatim ahead of the ClientGUID test; if Filter was never
            ' set the field is Nothing, which VB concatenation treats as empty, giving " WHERE
            ' TM1.[ClientGUID] = @ClientGUID".
            m_WhereString = " WHERE " & filterString & "  TM1.[ClientGUID] = @ClientGUID"
            scmdbuf = "SELECT TM1.[ReferralGUID], TM1.[ClientGUID], TM1.[ReferralDate], " _
             & "TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], " _
             & "TM1.[IsCurrentReferral], TM1.[ReferrerGUID], T2.[FriendlyClientID], T2.[PreferredName], " _
             & "T3.[ReferrerLastName], T3.[ReferrerFirstName] FROM (([Referral] TM1 INNER JOIN [Client] T2 " _
             & "ON T2.[ClientGUID] = TM1.[ClientGUID]) " _
             & "LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = TM1.[ReferrerGUID])" _
             & m_WhereString & " " & orderString & "  "
            cmReferralSelect3 = connDefault.GetCommand(scmdbuf, False)
            ' The parameter is added only when the command has none yet, so that SetParameter(0,
            ' ...) addresses @ClientGUID.
            If (cmReferralSelect3.IDbCommand.Parameters.Count = 0) Then
                cmReferralSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmReferralSelect3.SetParameter(0, clientGUID)
            cmReferralSelect3.ErrorMask = cmReferralSelect3.ErrorMask Or ErrorMask.Reader
            ' With CloseConnection, closing the returned reader also closes its connection.
            ReferralSelect3 = cmReferralSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralSelect3
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag turns repeat calls into no-ops, and the nested Finally blocks make the
            ' connection close and Cleanup run even if closing the reader throws.
            If Not m_Disposed Then
                m_Disposed = True
                Try
                    If ReferralSelect3 IsNot Nothing Then ReferralSelect3.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Call Cleanup()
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
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Items whose ascending flag equals AscendingOrder are written bare, and the others get
        ''' DESC. With the default [ReferralDate, False], True yields " ORDER BY  TM1.[ReferralDate]
        ''' DESC" and False yields " ORDER BY  TM1.[ReferralDate]". An empty list yields an empty
        ''' string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim OrderItem As OrderAttribute
            Dim ord As String = ""
            Dim comma As String = ""

            If ListOrder.Count > 0 Then comma = " ORDER BY "
            For Each OrderItem In ListOrder
                If (OrderItem.OrderAttributeAscending = AscendingOrder) Then
                    ord = ord & comma & " " & OrderItem.OrderAttributeString
                Else
                    ord = ord & comma & " " & OrderItem.OrderAttributeString & " DESC"
                End If
                comma = ", "
            Next
            Return ord
        End Function

        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Referral()
            Order = New ArrayList
            ' Passing False makes the normal order string sort ReferralDate descending, so the
            ' newest referrals come first.
            Order.Add(New OrderAttribute(Attribute.ReferralDate, False))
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
            ''' This form defaults to ascending.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

    End Class
End Namespace
