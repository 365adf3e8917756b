' Runs a date-bounded query over referral records, joined to their reason, referrer, referral
' source and client, and returns the rows as an open IDataReader. The instance owns the data
' store, connection, command and reader behind that reader, and Dispose or Close releases them
' together. The ORDER BY text is built from the Order list of OrderAttribute entries, and the
' WHERE text is built from the Filter property. Set both before calling Open, since Open rebuilds
' the query from their current values.
Imports Deklarit.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections

Imports vellaLix.MPBF

Namespace MPBF.SQL
Public Class dpReferralListDataReader
    Implements IDisposable
    Public Sub New()
        Init_order_Referral()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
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
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmReferralSelect3 As Deklarit.Data.ReadWriteCommand
    Private ReferralSelect3 As System.Data.IDataReader


    ''' <summary>
    ''' Column expressions indexed by Attribute value, so the enum order and this array must stay
    ''' aligned. They also match the first 17 columns selected in Open, in the same order.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[ReferralGUID]", "TM1.[ClientGUID]", "TM1.[ReferrerGUID]", "T3.[ReferrerProviderID]", "TM1.[ReferralDetails]", "TM1.[ReferralReasonGUID]", "T2.[ReferralReason]", "TM1.[ReferralDate]", "TM1.[ReferralDurationMonths]", "TM1.[ReferralDurationNoOfVisits]", "TM1.[IsCurrentReferral]", "T3.[ReferralSourceGUID]", "T4.[ReferralSource]", "TM1.[EAPReferralNumber]", "TM1.[EAPReferralQtyUsed]", "TM1.[ReferralATAPSNo]", "TM1.[ReferralOrderNo]"}

    ''' <summary>
    ''' Releases any earlier query's reader, connection and store before creating a new store, so
    ''' Open can be called again on the same instance. The order strings are rebuilt here because
    ''' Order may have been replaced since construction.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open(ByVal startDate As DateTime, ByVal endDate As DateTime) As System.Data.IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        ' The filter text goes in verbatim, directly before the date bounds. If Filter was never
        ' set, filterString is Nothing, which VB concatenates as an empty string. Both bounds are
        ' inclusive.
        m_WhereString = " WHERE " & filterString & "  TM1.[ReferralDate] >= @StartDate and TM1.[ReferralDate] <= @EndDate"
        scmdbuf = "SELECT TM1.[ReferralGUID], TM1.[ClientGUID], TM1.[ReferrerGUID], " & "T3.[ReferrerProviderID], TM1.[ReferralDetails], TM1.[ReferralReasonGUID], " & "T2.[ReferralReason], TM1.[ReferralDate], TM1.[ReferralDurationMonths], " & "TM1.[ReferralDurationNoOfVisits], TM1.[IsCurrentReferral], T3.[ReferralSourceGUID], " & "T4.[ReferralSource], TM1.[EAPReferralNumber], TM1.[EAPReferralQtyUsed], " & "TM1.[ReferralATAPSNo], TM1.[ReferralOrderNo], T3.[ReferrerLastName], " & "T3.[ReferrerFirstName], T5.[LastName], T5.[FirstName] FROM (((([Referral] TM1" & " LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] " & "= TM1.[ReferralReasonGUID]) LEFT JOIN [Referrers] T3 ON" & " T3.[ReferrerGUID] = TM1.[ReferrerGUID]) LEFT JOIN " & "[ReferralSource] T4 ON T4.[ReferralSourceGUID] = " & "T3.[ReferralSourceGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID]" & " = TM1.[ClientGUID])" & m_WhereString & " " & orderString & "  "

        cmReferralSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them just receives new values below.
        If cmReferralSelect3.IDbCommand.Parameters.Count = 0 Then
            cmReferralSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", DbType.Date))
            cmReferralSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", DbType.Date))
        End If
        ' Index 0 and 1 refer to @StartDate and @EndDate, in the order they were added above.
        cmReferralSelect3.SetParameterDateObject(0, startDate)
        cmReferralSelect3.SetParameterDateObject(1, endDate)
        ' OR-ing keeps any existing mask bits and adds NoMoreRows.
        cmReferralSelect3.ErrorMask = cmReferralSelect3.ErrorMask Or ErrorMask.NoMoreRows
        ' CloseConnection makes closing the returned reader also close the connection. The reader
        ' is still held here, so Dispose closes it as well.
        ReferralSelect3 = cmReferralSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferralSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before releasing anything, so repeated calls, including from Close, do
        ' nothing.
        If m_Disposed = False Then
            m_Disposed = True

            ' The nested Finally blocks make sure the connection is closed and the store disposed
            ' even if closing the reader throws.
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

    Public Sub Close()
        Dispose()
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
    ''' One sort key. It stores the column expression resolved from attributeNames, so an Attribute
    ''' value outside 0 to 16 fails with an index error at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As dpReferralListDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As dpReferralListDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As dpReferralListDataReader.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class


    Public Property Order() As ArrayList
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
        Get
            Return orderArray
        End Get
    End Property

    ''' <summary>
    ''' ListOrder must not be Nothing, and each item must be an OrderAttribute. An empty list gives
    ''' "". Passing False flips every direction. For example, ReferralDate ascending then
    ''' ReferralGUID descending gives " ORDER BY  TM1.[ReferralDate],  TM1.[ReferralGUID] DESC" with
    ''' True, while False puts DESC on ReferralDate only.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        GetOrderString = ""
        Dim c As OrderAttribute
        Dim Separator As String = ""
        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If
        For Each c In ListOrder
            If c.OrderAttributeAscending = AscendingOrder Then
                GetOrderString = GetOrderString & Separator & " " & c.OrderAttributeString
            Else
                GetOrderString = GetOrderString & Separator & " " & c.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        Next
        Return GetOrderString
    End Function

    ''' <summary>
    ''' The getter returns the raw condition. The converted form kept in filterString is what Open
    ''' puts into the WHERE clause.
    ''' </summary>
    Public Property Filter() As String
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
        Get
            Return filterCondition
        End Get
    End Property

    Private Sub Init_order_Referral()
        Order = New ArrayList
    End Sub


    Public Shared Function GetAttributeName(ByVal attribute As dpReferralListDataReader.Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    ''' <summary>
    ''' Disposes the store but keeps the reference, so init_reader still sees it as non-Nothing and
    ''' calls Dispose, which then does nothing because m_Disposed is already set.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#Region " Help Major Functions "
    ''' <summary>
    ''' Resets the query text and disposed flag before a new store is created.
    ''' </summary>
    Private Sub Initialize()

        m_Disposed = False

        scmdbuf = ""

        m_WhereString = ""
    End Sub
#End Region
End Class
End Namespace
