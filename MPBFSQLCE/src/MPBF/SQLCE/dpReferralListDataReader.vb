' Runs a referral listing query for a date range and hands the caller a live data reader. Open
' rebuilds the ORDER BY text from Order and opens a fresh data store and connection. It then joins
' each referral to its reason, referrer, referral source and client, and binds the two dates as
' positional parameters. Filter and Order are read only in Open, so both must be set before it.
' Close or Dispose closes the reader, the connection and the data store, and a later Open starts
' again with a new data store.
Option Explicit On 
Option Strict On

Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Collections
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.ConfigFramework
Imports vellaLix.MPBF.DataAccessInterfaces
Imports System.Runtime.Remoting.Messaging
Imports System.Security.Principal
Imports Deklarit.Security
Imports System.Transactions

Namespace MPBF.SQLCE
    Public Class dpReferralListDataReader
        Implements IDisposable


        ''' <summary>
        ''' Raw text as last set through Filter; filterString holds the text built from it, which
        ''' Open places ahead of the date test.
        ''' </summary>
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList

        Dim scmdbuf As String
        Dim m_WhereString As String 'Where Clause
        ''' <summary>
        ''' Makes the closing steps in Dispose run once per Open; init_reader sets it back to False
        ''' after making a new data store.
        ''' </summary>
        Private m_Disposed As Boolean
        Dim dsDefault As DataStore
        Dim connDefault As ReadWriteConnection
        Dim cmReferralSelect3 As ReadWriteCommand
        Dim ReferralSelect3 As IDataReader
        ''' <summary>
        ''' Column text indexed by Attribute value, so its order must match the enum. It covers the
        ''' first 17 columns Open selects, not the four name columns at the end.
        ''' </summary>
        Private Shared attributeNames() As String = { _
        "T1.[ReferralGUID]", _
        "T1.[ClientGUID]", _
        "T1.[ReferrerGUID]", _
       "T3.[ReferrerProviderID]", _
        "T1.[ReferralDetails]", _
        "T1.[ReferralReasonGUID]", _
        "T2.[ReferralReason]", _
        "T1.[ReferralDate]", _
        "T1.[ReferralDurationMonths]", _
        "T1.[ReferralDurationNoOfVisits]", _
       "T1.[IsCurrentReferral]", _
       "T3.[ReferralSourceGUID]", _
       "T4.[ReferralSource]", _
        "T1.[EAPReferralNumber]", _
        "T1.[EAPReferralQtyUsed]", _
        "T1.[ReferralATAPSNo]", _
        "T1.[ReferralOrderNo]"}


        ''' <summary>
        ''' Order starts as an empty list, so until entries are added the query has no ORDER BY
        ''' clause.
        ''' </summary>
        Public Sub New()
            Call Init_order_Referral()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' A store left by an earlier Open is released first. If Close already ran, Dispose
            ' does nothing because m_Disposed is True.
            If dsDefault IsNot Nothing Then Dispose()

            Initialize()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False

        End Sub
        'Open DataReader with search criteria
        Public Function Open(ByVal startDate As Date, ByVal endDate As Date) As IDataReader
            Call init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            ' filterString is Nothing until Filter is set, and & treats Nothing as empty, so the
            ' clause is then only the date test. Both bounds are inclusive: with endDate at
            ' midnight of 31 March, a referral dated 10:00 that day is left out.
            m_WhereString = " WHERE " & filterString & "  T1.[ReferralDate] >= ? and T1.[ReferralDate] <= ?"
            ' The INNER JOIN drops referrals with no matching client row. The LEFT JOINs keep
            ' referrals with no reason, referrer or source and return nulls for those columns.
            ' Columns 0 to 16 follow attributeNames; 17 to 20 are referrer and client names.
            scmdbuf = "SELECT T1.[ReferralGUID], T1.[ClientGUID], T1.[ReferrerGUID], T3.[ReferrerProviderID], T1.[ReferralDetails], T1.[ReferralReasonGUID], T2.[ReferralReason], T1.[ReferralDate], T1.[ReferralDurationMonths], T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T3.[ReferralSourceGUID], T4.[ReferralSource], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T3.[ReferrerLastName], T3.[ReferrerFirstName], T5.[LastName], T5.[FirstName] FROM (((([Referral] T1 LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] = T1.[ReferralReasonGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID]) LEFT JOIN [ReferralSource] T4 ON T4.[ReferralSourceGUID] = T3.[ReferralSourceGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
            cmReferralSelect3 = connDefault.GetNewCommand(scmdbuf, False)
            ' Parameters are added only when the command has none, so a command that already
            ' carries them gets no duplicates. Values bind by position: 0 is the first ? (start),
            ' 1 the second (end).
            If cmReferralSelect3.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("StartDate", SqlDbType.DateTime))
                cmReferralSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("EndDate", SqlDbType.DateTime))
            End If
            cmReferralSelect3.SetParameterDateObject(0, startDate)
            cmReferralSelect3.SetParameterDateObject(1, endDate)
            cmReferralSelect3.ErrorMask = cmReferralSelect3.ErrorMask Or ErrorMask.IgnoreEOF
            ' CloseConnection makes closing the returned reader also close its connection. The
            ' data store is only released by Close or Dispose on this object.
            ReferralSelect3 = cmReferralSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralSelect3
        End Function


        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag is set before any closing. The nested Finally blocks close the connection
            ' and run Cleanup even when closing the reader throws.
            If m_Disposed = False Then
                m_Disposed = True
                Try
                    If ReferralSelect3 IsNot Nothing Then ReferralSelect3.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try

            End If
        End Sub

        'Close DataReader
        Public Sub Close()
            Call Dispose()
        End Sub

        Public Property Order() As ArrayList


            Get
                Return Me.orderArray
            End Get

            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set

        End Property
        ''' <summary>
        ''' An empty list gives an empty string, and Nothing throws on Count. With [ReferralDate
        ''' descending, ClientGUID ascending] and AscendingOrder True it returns " ORDER BY
        ''' T1.[ReferralDate] DESC,  T1.[ClientGUID]"; False flips each direction.
        ''' </summary>
        Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim orderString As String = ""
            Dim orderDelimiter As String = ""
            If ListOrder.Count > 0 Then
                orderDelimiter = " ORDER BY "
            End If
            Dim nextOrder As OrderAttribute

            For Each nextOrder In ListOrder
                If nextOrder.OrderAttributeAscending = AscendingOrder Then
                    orderString = orderString & orderDelimiter & " " & nextOrder.OrderAttributeString
                Else
                    orderString = orderString & orderDelimiter & " " & nextOrder.OrderAttributeString & " DESC"
                End If
                orderDelimiter = ", "
            Next

            Return orderString
        End Function

        Public Property Filter() As String

            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set

        End Property

        Private Sub Init_order_Referral()
            Me.Order = New ArrayList
        End Sub
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

            ' The enum value is the array index, so Attribute.ReferralDate (7) gives
            ' "T1.[ReferralDate]".
            Return dpReferralListDataReader.attributeNames(attribute)

        End Function
        Protected Sub Cleanup()

            ' The store is disposed but the field is kept; the next Open replaces it.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()

            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub

        Public Enum Attribute
            ReferralGUID
            ClientGUID
            ReferrerGUID
            ReferrerProviderID
            ReferralDetails
            ReferralReasonGUID
            ReferralReason
            ReferralDate
            ReferralDurationMonths
            ReferralDurationNoOfVisits
            IsCurrentReferral
            ReferralSourceGUID
            ReferralSource
            EAPReferralNumber
            EAPReferralQtyUsed
            ReferralATAPSNo
            ReferralOrderNo

        End Enum

        ''' <summary>
        ''' One sort key for Order, with its column text copied from attributeNames when it is
        ''' built.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = dpReferralListDataReader.attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpReferralListDataReader.attributeNames(Me.OrderAttributeName)
            End Sub

        End Class
    End Class
End Namespace
