' Runs a date-ranged sales query over invoice items joined to items, accounts, general ledger
' entries and clients, and hands the caller an open data reader. Callers set Order and Filter,
' then call Open, which rebuilds the datastore, SQL text and parameters each time. The order list
' and the filter feed the SQL text through GetOrderString and the Filter setter. Dispose, or
' Close, releases the reader, the connection and the datastore in that sequence. Ordinals 0 to 17
' of the returned rows follow the Attribute enum, with client first and last names at 18 and 19.
Namespace MPBF.SQLCE
Public Class dpItemSalesReportDataReader
    Implements IDisposable

    #Region "Declarations"
    ''' <summary>
    ''' Kept as given so the Filter getter can return it; only the derived filterString reaches the
    ''' SQL.
    ''' </summary>
    Private filterCondition As String ' user-provided condition to limit the records retrieved
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Each element must be an OrderAttribute, since GetOrderString reads every element as one.
    ''' </summary>
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Set before the cleanup steps in Dispose so a second call does nothing.
    ''' </summary>
    Private m_Disposed As Boolean

    ''' <summary>
    ''' Position in this array must equal the matching Attribute enum value, because both
    ''' OrderAttribute and GetAttributeName index it by that value.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T1.[GLGUID]", "T4.[GLID]", "T4.[ClientGUID]", _
        "T4.[GLTransactionDateTime]", "T4.[GLPractitionerID]", "T1.[InvoiceItemGUID]", "T1.[ItemGUID]", "T2.[AccountGUID]", _
        "T3.[AccountAbbreviation]", "T1.[InvoiceItemDescription]", "T1.[InvoiceItemSellPrice]", "T1.[ItemDiscount]", _
        "T1.[ItemGSTAmount]", "T1.[ItemQuantity]", "T1.[InvoiceItemCode]", "T2.[ConsultationTypeColour]", _
        "T1.[InvoiceItemAppointmentGUID]", "T4.[GLLocationID]"}

    Public Enum Attribute
        GLGUID = 0
        GLID = 1
        ClientGUID = 2
        GLTransactionDateTime = 3
        GLPractitionerID = 4
        InvoiceItemGUID = 5
        ItemGUID = 6
        AccountGUID = 7
        AccountAbbreviation = 8
        InvoiceItemDescription = 9
        InvoiceItemSellPrice = 10
        ItemDiscount = 11
        ItemGSTAmount = 12
        ItemQuantity = 13
        InvoiceItemCode = 14
        ConsultationTypeColour = 15
        InvoiceItemAppointmentGUID = 16
        GLLocationID = 17
    End Enum

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is fixed here, so changing OrderAttributeName later does not change
            ' the sort column.
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ' The objects in the datastores

    ' Datastore for DEFAULT connection
    Private dsDefault As Deklarit.Data.DataStore

    Private connDefault As Deklarit.Data.ReadWriteConnection

    ' For data store DEFAULT

    Private cmInvoicesItemsSelect3 As Deklarit.Data.ReadWriteCommand
    Private InvoicesItemsSelect3 As IDataReader

    #End Region



    Public Sub New()
        Init_order_Invoicesitems()
        ' Order is still empty here, so both strings come out empty; init_reader recomputes them
        ' on each Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' A previous Open leaves the datastore set, so its reader, connection and datastore are
        ' released before new ones are made.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        ' Get an instance of the datastore for the DEFAULT connection
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False

    End Sub

    Public Function Open(ByVal startDate As Date, ByVal endDate As Date) As IDataReader

        init_reader()

        ' Get a connection for the DEFAULT connection
        connDefault = dsDefault.GetReadWriteConnection()

        ' Prepare the SELECT command for the DEFAULT connection
        m_WhereString = " WHERE " & filterString & "  T4.[GLTransactionDateTime] >= ? and T4.[GLTransactionDateTime] <= ?"
        ' The WHERE clause places filterString straight before the date test with no joining text
        ' of its own, so any AND it needs must come from the Filter setter's helper.
        scmdbuf = "SELECT T1.[GLGUID], T4.[GLID], T4.[ClientGUID], T4.[GLTransactionDateTime], T4.[GLPractitionerID], T1.[InvoiceItemGUID], T1.[ItemGUID], T2.[AccountGUID], T3.[AccountAbbreviation], T1.[InvoiceItemDescription], T1.[InvoiceItemSellPrice], T1.[ItemDiscount], T1.[ItemGSTAmount], T1.[ItemQuantity], T1.[InvoiceItemCode], T2.[ConsultationTypeColour], T1.[InvoiceItemAppointmentGUID], T4.[GLLocationID], T5.[FirstName], T5.[LastName] FROM ((((" & _
"[InvoicesItems] T1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = T1.[ItemGUID]) LEFT JOIN [Account] T3 ON T3.[AccountGUID] = T2.[AccountGUID]) INNER JOIN [GeneralLedger] T4 ON T4.[GLGUID] " & _
"= T1.[GLGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T4.[ClientGUID])" & m_WhereString & " " & orderString & "  "

        cmInvoicesItemsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        ' The two date parameters are added only when the command comes back without parameters,
        ' so they are never added twice.
        If cmInvoicesItemsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StartDate", SqlDbType.DateTime))
            cmInvoicesItemsSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EndDate", SqlDbType.DateTime))
        End If
        ' Set parameters values
        cmInvoicesItemsSelect3.SetParameterDateTimeObject(0, startDate)
        ' Parameters bind by position to the two "?" marks, start then end; both bounds are
        ' inclusive.
        cmInvoicesItemsSelect3.SetParameterDateTimeObject(1, endDate)

        cmInvoicesItemsSelect3.ErrorMask = cmInvoicesItemsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoRowAffected 'No error if record not found

        ' Execute the command
        ' The reader will be closed when the connection is closed
        InvoicesItemsSelect3 = cmInvoicesItemsSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return InvoicesItemsSelect3

    End Function

#Region "clean up"

    Public Sub Dispose() Implements IDisposable.Dispose
        If (Not m_Disposed) Then
            m_Disposed = True
            Try

                If InvoicesItemsSelect3 IsNot Nothing Then InvoicesItemsSelect3.Close()

            Finally
                ' Nested Finally blocks make the connection close and the datastore dispose run
                ' even if closing the reader throws.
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

#End Region

    'Order Attribute
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' With AscendingOrder False each direction flips, giving the reverse sort. For
    ''' [GLTransactionDateTime ascending, GLID descending], True gives " ORDER BY
    ''' T4.[GLTransactionDateTime],  T4.[GLID] DESC" and False gives " ORDER BY
    ''' T4.[GLTransactionDateTime] DESC,  T4.[GLID]". An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim order As String = ""
        Dim attributeOrder As OrderAttribute

        Dim orderAttribute As String = ""

        If ListOrder.Count > 0 Then
            orderAttribute = " ORDER BY "
        End If

        For Each attributeOrder In ListOrder
            If attributeOrder.OrderAttributeAscending = AscendingOrder Then
                order = order & orderAttribute & " " & attributeOrder.OrderAttributeString
            Else
                order = order & orderAttribute & " " & attributeOrder.OrderAttributeString & " DESC"
            End If
            ' After the first entry the prefix becomes a comma, so ORDER BY appears once.
            orderAttribute = ", "
        Next

        GetOrderString = order
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The derived string is what Open splices into its WHERE clause; a new value takes
            ' effect on the next Open.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#Region "Constructor"

    Private Sub Init_order_Invoicesitems()
        Me.Order = New ArrayList
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return dpItemSalesReportDataReader.attributeNames(attribute)
    End Function
#End Region


#Region "Cleanup and initialize"

    ' Performs clean-up of the resources used by the DataReader
    Protected Sub Cleanup()

        ' The datastore reference is not cleared, so the next init_reader still sees it as set.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub

    ' Prepare instance variables
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

#End Region

End Class
End Namespace
