' Builds and runs a SQL Server query that joins appointments to cancellation reasons, locations,
' users, items, clients and ethnicity, and returns a live data reader for a date range. Callers
' may set Order and Filter before calling Open. Each Open builds a fresh data store and reruns the
' Order list through GetOrderString. It then executes with CloseConnection, so closing the
' returned reader also closes the connection. Dispose and Close release the reader, then the
' connection, then the data store, and each step runs even if the one before it throws.
Imports Deklarit.Data
Imports Deklarit.Transactions
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF.DataRepositories

Namespace MPBF.SQL
Public Class dpAppointmentSummaryReportDataReader
    Implements IDisposable

    ''' <summary>
    ''' Raw condition as given to Filter; filterString holds the text QueryHelper.AddFilterString
    ''' made from it, and only filterString reaches the SQL.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' orderString sorts each OrderAttribute in its own direction; reverseOrderString holds the
    ''' same columns with every direction flipped.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    Public enum Attribute
        ClientGUID
        AppointmentStartTime
        AppointmentEndTime
        AppointmentItemGUID
        ItemDescription
        AppointmentCancelled
        Ethnicity
        EthnicityGUID
        PractitionerID
        LabelID
        Location
        TypeID
        AppointmentDate
        CancellationReason
        FriendlyClientID
        PreferredName
    End Enum

    ''' <summary>
    ''' The Attribute value cast to Integer is the index here, so both lists must keep the same
    ''' order, e.g. Location (10) gives "T3.[Location]". The table aliases must match those in the
    ''' FROM clause built by Open.
    ''' </summary>
    Private shared attributeNames as String() = CType (New String() {
        "TM1.[ClientGUID]",
        "TM1.[AppointmentStartTime]",
        "TM1.[AppointmentEndTime]",
        "TM1.[AppointmentItemGUID]",
        "T5.[ItemDescription]",
        "TM1.[AppointmentCancelled]",
        "T7.[Ethnicity]",
        "T6.[EthnicityGUID]",
        "TM1.[PractitionerID]",
        "TM1.[LabelID]",
        "T3.[Location]",
        "TM1.[TypeID]",
        "TM1.[AppointmentDate]",
        "T2.[CancellationReason]",
        "T6.[FriendlyClientID]",
        "T6.[PreferredName]"}, String())
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAppointmentsSelect3 As ReadWriteCommand
    Private AppointmentsSelect3 As IDataReader

    ''' <summary>
    ''' Order starts as an empty list, so both order strings are empty until Open recomputes them.
    ''' </summary>
    Sub New()
        MyBase.New()
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' A data store left from an earlier Open means an earlier reader and connection may still
        ' be live, and Dispose releases them first.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Recomputing here picks up any Order list assigned after construction.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = false
    End Sub

    Public Function Open(ByVal startDate As DateTime, ByVal endDate As DateTime) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' The Filter applies to both tests, and rows with TypeID 1 are returned whatever their
        ' AppointmentDate. Both date bounds are inclusive. A Filter that was never set is Nothing,
        ' which & joins as an empty string.
        m_WhereString = " WHERE " & filterString & " " & " (( TM1.[AppointmentDate] >= @StartDate and TM1.[AppointmentDate] <= @EndDate) or TM1.[TypeID] = 1)"
        ' Rows with no matching location, practitioner user or client are dropped by the INNER
        ' JOINs. Missing cancellation reasons, items or ethnicities come back as nulls through the
        ' LEFT JOINs.
        scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T5.[ItemDescription], TM1.[AppointmentCancelled], T7.[Ethnicity], " & _
            "T6.[EthnicityGUID], TM1.[PractitionerID] AS PractitionerID, TM1.[LabelID] AS LabelID, T3.[Location], TM1.[TypeID], TM1.[AppointmentDate], T2.[CancellationReason], T6.[FriendlyClientID], " & _
            "T6.[PreferredName], TM1.[CancellationReasonGUID], T6.[LastName], T6.[FirstName], T4.[UserLastName] AS PractitionerLastName, T4.[UserFirstname] AS PractitionerFirstName " & _
            "FROM (((((([Appointments] TM1 LEFT JOIN [CancellationReason] T2 ON T2.[CancellationReasonGUID] = TM1.[CancellationReasonGUID]) INNER JOIN [Locations] T3 ON T3.[LocationID] = TM1.[LabelID]) INNER JOIN " & _
            "[Users] T4 ON T4.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T5 ON T5.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T6 ON T6.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Ethnicity] T7 ON T7.[EthnicityGUID] = T6.[EthnicityGUID])" & _
            m_WhereString & " " & orderString & "  "
        cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them does not get duplicates.
        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", DbType.Date))
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", DbType.Date))
        End If
        ' Positions 0 and 1 follow the order in which @StartDate and @EndDate were added.
        cmAppointmentsSelect3.SetParameterDateObject(0, startDate)
        cmAppointmentsSelect3.SetParameterDateObject(1, endDate)
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.NoCurrentRecord
        ' The caller owns the returned reader. Closing it closes the connection, while the data
        ' store is released only through Dispose or Close.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Open = AppointmentsSelect3
    End Function


    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated calls do nothing until init_reader clears it for the next Open.
        If (Not (m_Disposed)) Then
            m_Disposed = True
            Try 
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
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

    Public Property Order As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal ListOrder As ArrayList)
            orderArray = ListOrder
        End Set
    End Property

    ''' <summary>
    ''' Items whose direction equals AscendingOrder get no suffix and the rest get DESC. For
    ''' example, [Location ascending, AppointmentDate descending] with True gives " ORDER BY
    ''' T3.[Location],  TM1.[AppointmentDate] DESC". An empty list gives "", and a list that is
    ''' Nothing throws when Count is read.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderText As String = ""
        Dim descOrder As String = ""
        Dim Item As OrderAttribute
        Dim nextAttribute As String = ""
        If (ListOrder.Count > 0) Then
            nextAttribute = " ORDER BY "
        End If
        For Each Item In ListOrder
            If (Item.OrderAttributeAscending = AscendingOrder) Then
                orderText &= nextAttribute & " " & Item.OrderAttributeString
            Else
                orderText &= nextAttribute & " " & Item.OrderAttributeString & " DESC"
            End If
            nextAttribute = ", "
        Next Item
        GetOrderString = orderText
    End Function
 
    Public Property Filter As String
        Get
            Return filterCondition
        End Get
        Set(ByVal FilterCond As String)
            ' Open places filterString straight after WHERE and before the date test, so its form
            ' decides whether the SQL is valid.
            filterCondition = FilterCond
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Appointments()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' A value outside the enum's range gives an index outside the array and throws.
        Return (attributeNames(CType(attribute, Integer)))
    End Function

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = false
        scmdbuf = ""
        m_WhereString = ""
    End Sub

    ''' <summary>
    ''' The column text is looked up once at construction, so GetOrderString never needs the
    ''' Attribute value.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub

        ''' <summary>
        ''' Defaults to ascending order.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
    End Class

End Class
End Namespace
