' Builds and runs a date-range SQL Server query over invoice items, joined to items, accounts,
' general ledger entries and clients, and returns the open IDataReader. Callers may set Filter and
' Order before calling Open. Each Open rebuilds the DataStore, the ORDER BY text and the WHERE
' clause, then runs the command. Dispose releases the reader, then the connection, then the
' DataStore. The Attribute enum indexes attributeNames, which OrderAttribute uses to turn a column
' choice into its SQL expression.
Imports Deklarit.Data
Imports Deklarit.Runtime
Imports vellaLix.Configuration
Imports vellaLix.MPBF
Imports DeklaritLibrary
Namespace MPBF.SQL
Public Class dpItemSalesReportDataReader
    Implements System.IDisposable

''' <summary>
''' Entries sit at the same positions as the Attribute members, so Attribute.AccountAbbreviation (8)
''' maps to "T3.[AccountAbbreviation]". A new enum member needs an entry at the same index. T5
''' FirstName and LastName are selected but have no entry, so they cannot be used for ordering.
''' </summary>
Private Shared attributeNames() As String = { "TM1.[GLGUID]", "T4.[GLID]", "T4.[ClientGUID]", "T4.[GLTransactionDateTime]", "T4.[GLPractitionerID]", "TM1.[InvoiceItemGUID]", "TM1.[ItemGUID]", "T2.[AccountGUID]", "T3.[AccountAbbreviation]", "TM1.[InvoiceItemDescription]", "TM1.[InvoiceItemSellPrice]", "TM1.[ItemDiscount]", "TM1.[ItemGSTAmount]", "TM1.[ItemQuantity]", "TM1.[InvoiceItemCode]", "T2.[ConsultationTypeColour]", "TM1.[InvoiceItemAppointmentGUID]", "T4.[GLLocationID]" }
Private filterCondition As String

Private filterString As String
Private filterStringCond As String
Private orderString As String
Private reverseOrderString As String
Private orderArray As System.Collections.ArrayList

Private scmdbuf As String

Private m_WhereString As String

Private m_Disposed As Boolean


Public Sub New()
    Init_order_Invoicesitems()
    ' The order list was just created empty, so both strings start as "".
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
End Sub

Private Sub init_reader()
    ' Calling Open again first closes the previous reader and connection and disposes the previous
    ' store.
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    ' Reset order strings in case they have been modified
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
    dsDefault = New Deklarit.Data.DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
End Sub

Public Function Open(startDate As DateTime, endDate As DateTime) As System.Data.IDataReader

    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    ' If Filter was never set, filterString is Nothing, which VB concatenation treats as empty,
    ' leaving only the two date bounds.
    m_WhereString = " WHERE " + filterString + "  T4.[GLTransactionDateTime] >= @StartDate and T4.[GLTransactionDateTime] <= @EndDate"

    scmdbuf = "SELECT TM1.[GLGUID], T4.[GLID], T4.[ClientGUID], T4.[GLTransactionDateTime], T4.[GLPractitionerID], TM1.[InvoiceItemGUID], TM1.[ItemGUID], T2.[AccountGUID], T3.[AccountAbbreviation], TM1.[InvoiceItemDescription], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], T2.[ConsultationTypeColour], TM1.[InvoiceItemAppointmentGUID], T4.[GLLocationID], T5.[FirstName], T5.[LastName] FROM (((([InvoicesItems] TM1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[ItemGUID]) LEFT JOIN [Account] T3 ON T3.[AccountGUID] = T2.[AccountGUID]) INNER JOIN [GeneralLedger] T4 ON T4.[GLGUID] = TM1.[GLGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T4.[ClientGUID])" & m_WhereString & " " & orderString & "  "
    cmInvoicesItemsSelect3 = connDefault.GetCommand(scmdbuf, False)
    ' Parameters are added only when the command has none, and always in StartDate, EndDate order,
    ' which the index-based setters below depend on.
    If cmInvoicesItemsSelect3.IDbCommand.Parameters.Count = 0 Then
        cmInvoicesItemsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", DbType.DateTime))
        cmInvoicesItemsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", DbType.DateTime))
    End If
    cmInvoicesItemsSelect3.SetParameterDateTimeObject(0, startDate)
    cmInvoicesItemsSelect3.SetParameterDateTimeObject(1, endDate)
    cmInvoicesItemsSelect3.ErrorMask = cmInvoicesItemsSelect3.ErrorMask Or Deklarit.Data.ErrorMask._DuplicateKey
    ' With CloseConnection, closing the returned reader also closes its connection.
    InvoicesItemsSelect3 = cmInvoicesItemsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
    Return InvoicesItemsSelect3
End Function

Public Sub Dispose() Implements IDisposable.Dispose
    ' The flag makes repeated Dispose or Close calls do nothing. The nested Finally blocks still
    ' close the connection and dispose the store if an earlier step throws.
    If Not m_Disposed Then
        m_Disposed = True
        Try
            If InvoicesItemsSelect3 IsNot Nothing Then InvoicesItemsSelect3.Close()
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

''' <summary>
''' For [(GLID, ascending), (ItemQuantity, descending)] with AscendingOrder True, this gives " ORDER
''' BY  T4.[GLID],  TM1.[ItemQuantity] DESC". With False, it gives " ORDER BY  T4.[GLID] DESC,
''' TM1.[ItemQuantity]". An empty list gives "". A Nothing list throws at Count.
''' </summary>
Public Shared Function GetOrderString(ListOrder As System.Collections.ArrayList, AscendingOrder As Boolean) As String

    Dim result As String = ""
    Dim LinkString As String = ""

    If ListOrder.Count > 0 Then
        LinkString = " ORDER BY "
    End If

    For Each item As OrderAttribute In ListOrder
        If item.OrderAttributeAscending = AscendingOrder Then
            result = result & LinkString & " " & item.OrderAttributeString
        Else
            result = result & LinkString & " " & item.OrderAttributeString & " DESC"
        End If
        LinkString = ", "
    Next

    Return result

End Function


''' <summary>
''' Changes to Order take effect at the next Open, because init_reader rebuilds the order strings
''' from it.
''' </summary>
Public Property Order As System.Collections.ArrayList
    Get
        Return orderArray
    End Get
    Set(value As System.Collections.ArrayList)
        orderArray = value
    End Set
End Property


Public Property Filter As String
    Get
        Return filterCondition
    End Get
    Set(value As String)
        ' Build the filter with column names
        filterCondition = value
        ' The raw condition is kept for the getter, and the derived text is what Open inserts
        ' right after WHERE.
        filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)

    End Set
End Property


Private Sub Init_order_Invoicesitems()
    Order = New System.Collections.ArrayList
End Sub

Public Shared Function GetAttributeName(attribute As vellaLix.MPBF.SQL.dpItemSalesReportDataReader.Attribute) As String
    ' The enum's integer value indexes attributeNames directly.
    Return attributeNames(attribute)
End Function
Protected Sub Cleanup()
    ' Dispose calls this last, after the reader and connection are closed.
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
End Sub

Private Sub Initialize()
    m_Disposed = False
    scmdbuf = ""
    m_WhereString = ""
End Sub

''' <summary>
''' The column expression is resolved once here, so GetOrderString reads only OrderAttributeString
''' and OrderAttributeAscending.
''' </summary>
Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String
    Public Sub New(orderAttributeName As vellaLix.MPBF.SQL.dpItemSalesReportDataReader.Attribute, orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        Me.OrderAttributeString = dpItemSalesReportDataReader.attributeNames(Me.OrderAttributeName)
    End Sub
    ''' <summary>
    ''' This overload sorts ascending.
    ''' </summary>
    Public Sub New(orderAttributeName As vellaLix.MPBF.SQL.dpItemSalesReportDataReader.Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = dpItemSalesReportDataReader.attributeNames(Me.OrderAttributeName)
    End Sub
End Class

''' <summary>
''' Members take the values 0 to 17, matching the indexes in attributeNames.
''' </summary>
Public Enum Attribute
    GLGUID
    GLID
    ClientGUID
    GLTransactionDateTime
    GLPractitionerID
    InvoiceItemGUID
    ItemGUID
    AccountGUID
    AccountAbbreviation
    InvoiceItemDescription
    InvoiceItemSellPrice
    ItemDiscount
    ItemGSTAmount
    ItemQuantity
    InvoiceItemCode
    ConsultationTypeColour
    InvoiceItemAppointmentGUID
    GLLocationID
End Enum

#Region "reader"
''' <summary>
''' These are held as fields so that Dispose can close them after Open has returned the reader.
''' </summary>
Private dsDefault As Deklarit.Data.DataStore
Private connDefault As Deklarit.Data.ReadWriteConnection
Private cmInvoicesItemsSelect3 As Deklarit.Data.ReadWriteCommand

Private InvoicesItemsSelect3 As System.Data.IDataReader
#End Region

End Class
End Namespace
