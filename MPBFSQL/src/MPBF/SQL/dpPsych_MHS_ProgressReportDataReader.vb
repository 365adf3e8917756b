' Opens a forward-only data reader over appointments joined to their location, client and the
' client's ethnicity. Rows are limited to a date range or to appointments whose TypeID is 1.
' Callers may first set Filter, whose converted text goes ahead of the date condition. They may
' also fill Order with OrderAttribute items, which map Attribute values to column text through the
' shared attributeNames table. Each Open disposes any earlier reader, rebuilds the ORDER BY text
' from the current Order list, creates a new DataStore and runs the query, and Dispose or Close
' then releases the reader, the connection and the store in that order.
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class dpPsych_MHS_ProgressReportDataReader
Implements IDisposable

    ''' <summary>
    ''' Values double as indexes into attributeNames, so their numbers must stay 0 to 4 in the same
    ''' order as that array.
    ''' </summary>
    Public Enum Attribute
        AppointmentGUID = 0
        ClientGUID = 1
        Gender = 2
        Ethnicity = 3
        Location = 4
    End Enum

    ''' <summary>
    ''' One sort key; OrderAttributeString is looked up once in the constructor, so it does not
    ''' follow later changes to OrderAttributeName.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String


        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending


            Me.OrderAttributeString = dpPsych_MHS_ProgressReportDataReader.attributeNames(Me.OrderAttributeName)

        End Sub

        ''' <summary>
        ''' Sorts ascending by default.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpPsych_MHS_ProgressReportDataReader.attributeNames(Me.OrderAttributeName)

        End Sub
    End Class


    ''' <summary>
    ''' Order strings computed here come from an empty list and are empty; Open recomputes them, so
    ''' items added to Order after construction still take effect.
    ''' </summary>
    Public Sub New()
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    ''' <summary>
    ''' Releases any store left from an earlier Open before creating a new one, then clears
    ''' m_Disposed so the next Dispose releases the new resources.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open(ByVal startDate As DateTime, ByVal endDate As DateTime) As System.Data.IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' The filter text is placed in front of the date test; rows with TypeID 1 are returned
        ' whatever their date.
        m_WhereString = " WHERE " + filterString + "  ( ( TM1.[AppointmentDate] >= @StartDate and TM1.[AppointmentDate] <= @EndDate) or TM1.[TypeID] = 1 )"

        scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], T3.[Gender], T4.[Ethnicity], T2.[Location], T3.[EthnicityGUID], TM1.[LabelID] AS LabelID, TM1.[TypeID], TM1.[AppointmentDate], T3.[DateOfBirth], T3.[LastName], T3.[FirstName] FROM ((([Appointments] TM1 INNER JOIN [Locations] T2 ON T2.[LocationID] = TM1.[LabelID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])" & m_WhereString & " " & orderString & "  "

        cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so they are not duplicated; indexes
        ' 0 and 1 below follow this add order.
        If (cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", System.Data.DbType.Date))
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", System.Data.DbType.Date))
        End If
        cmAppointmentsSelect3.SetParameterDateObject(0, startDate)
        cmAppointmentsSelect3.SetParameterDateObject(1, endDate)

        ' Adds TolerateNoRecords to the existing mask rather than replacing it.
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.TolerateNoRecords
        ' CloseConnection makes closing the returned reader also close its connection.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return AppointmentsSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated calls harmless; the nested Finally blocks still close the
        ' connection and dispose the store if an earlier close throws.
        If Not m_Disposed Then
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


    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        ' Function to set ordering parameters
        ' A default ordering may be indicated in webext
        ' Example :
        ' reader.Order.Add(New dpModuleNameDataReader.OrderAttribute(dpModuleNameDataReader.Attribute.FieldName1))
        ' By default, the ordering is ascending (Asc). To override :
        ' reader.Order.Add(New dpModuleNameDataReader.OrderAttribute(dpModuleNameDataReader.Attribute.FieldName2, False))

        Set(ByVal value As ArrayList)
            orderArray = value
        End Set

    End Property

    ''' <summary>
    ''' When AscendingOrder is False each item's direction is flipped. Example: Gender ascending and
    ''' Location descending give " ORDER BY  T3.[Gender],  T2.[Location] DESC" for True and " ORDER
    ''' BY  T3.[Gender] DESC,  T2.[Location]" for False; an empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderItem As OrderAttribute
        Dim orderString As String = ""
        Dim orderPrefix As String = ""

        If (ListOrder.Count > 0) Then
            orderPrefix = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & orderPrefix & " " & orderItem.OrderAttributeString
            Else
                orderString = orderString & orderPrefix & " " & orderItem.OrderAttributeString & " DESC"
            End If
            ' After the first item the prefix becomes a comma separator.
            orderPrefix = ", "
        Next
        Return orderString
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get

        ' Function to set filtering parameters
        ' Example :
        ' reader.Filter = "(FirstName = 'John')"

        Set(ByVal value As String)
            ' The query uses only the converted filterString; the raw condition is kept for the
            ' getter.
            filterCondition = value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Appointments()
        Me.Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Column expressions use the table aliases TM1, T3, T4 and T2 from the query in Open.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]", "T3.[Gender]", "T4.[Ethnicity]", "T2.[Location]"}
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAppointmentsSelect3 As ReadWriteCommand
    Private AppointmentsSelect3 As System.Data.IDataReader

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class
End Namespace
