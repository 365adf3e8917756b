' Gives forward-only streaming access to the same joined Locations, Postcode and StateRegion query
' the adapter uses, for one LocationID, and returns a live IDataReader instead of filling a
' dataset. Open resets state, creates a fresh DataStore, builds the SQL from Filter and Order, and
' executes it with CommandBehavior.CloseConnection. The caller reads the returned reader and must
' then call Close or Dispose on this object, which closes the reader and connection and disposes
' the DataStore. Calling Open again first disposes the previous store.
Imports Deklarit.Data
Imports System.Resources
Imports DeklaritLibrarySqlServerCe
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class InvoicePaymentPrintLocationDataReader
	Implements IDisposable

#Region " Properties "

    ' Clause Filters
    Private filterCondition As String
    ''' <summary>
    ''' Filter text as returned by QueryHelper.AddFilterString; Open splices it straight in before
    ''' the LocationID test.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Dim scmdbuf As String
    Dim m_WhereString As String

    ' Innner Open Statement variables
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Created anew on every Open by init_reader and disposed by Cleanup; it stays Nothing until
    ''' the first Open.
    ''' </summary>
    Dim dsDefault As DataStore
	Dim connDefault As ReadWriteConnection
	Dim cmLocationsSelect3 As ReadWriteCommand
	Dim LocationsSelect3 As IDataReader


#End Region

#Region " Constructors "

    ''' <summary>
    ''' Default order is LocationID ascending.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Init_order_Locations()
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

#End Region

#Region " Dispose / Finalize "

    ''' <summary>
    ''' A DataStore left by an earlier Open is disposed first, and Dispose does nothing if it
    ''' already ran. The order strings are then rebuilt from Order so later changes apply, and
    ''' m_Disposed is cleared so the next Dispose does its work.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Me.m_Disposed = False
    End Sub


    Public Function Open(ByVal locationID As Int32) As System.Data.IDataReader

        init_reader()

		' Unlike the adapter, no transaction is passed when taking the connection.
		connDefault = dsDefault.GetReadWriteConnection
		m_WhereString = " WHERE " & Me.filterString & "  T1.[LocationID] = ?"
		scmdbuf = "SELECT T1.[LocationID], T1.[Location], T1.[LocationAddressLine1], T1.[LocationAddressLine2], T1.[PostcodeGUID], T1.[LocationPhone]" & _
			", T1.[LocationEmail], T1.[LocationFax], T2.[Postcode], T2.[Suburb], T2.[StateID], T3.[StateRegion] FROM (([Locations] T1" & _
			" LEFT JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) LEFT JOIN [StateRegion] T3 ON " & _
			"T3.[StateID] = T2.[StateID])" & m_WhereString & " " & orderString & "  "
        cmLocationsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
		If cmLocationsSelect3.IDbCommand.Parameters.Count = 0 Then
			cmLocationsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("LocationID", SqlDbType.Int))
		End If
		' The parameter is positional and fills the single ? in the WHERE clause.
		cmLocationsSelect3.SetParameter(0, locationID)
		cmLocationsSelect3.ErrorMask = cmLocationsSelect3.ErrorMask Or ErrorMask.RecordNotFound
		' With CloseConnection, closing the returned reader also closes its connection; the reader
		' stays open until the caller or Dispose closes it.
		LocationsSelect3 = cmLocationsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
		Return LocationsSelect3
    End Function

    ''' <summary>
    ''' m_Disposed makes repeated calls do nothing. The nested Finally blocks close the connection
    ''' and run Cleanup even if closing the reader throws, and they run Cleanup even if closing the
    ''' connection throws.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            Try
				If LocationsSelect3 IsNot Nothing Then LocationsSelect3.Close()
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

#End Region

#Region " Methods for ordering "

	Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Values index attributeNames, so members must keep the same order as that array.
    ''' </summary>
    Enum Attribute
        LocationID = 0
        Location
        LocationAddressLine1
        LocationAddressLine2
        PostcodeGUID
        LocationPhone
        LocationEmail
        LocationFax
        Postcode
        Suburb
        StateID
        StateRegion
    End Enum

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = InvoicePaymentPrintLocationDataReader.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = InvoicePaymentPrintLocationDataReader.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' Entries that match AscendingOrder are written plain and the rest get " DESC"; the default
    ''' order gives " ORDER BY  T1.[LocationID]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim attrOrder As OrderAttribute
        Dim order As String = ""
        Dim before As String = ""
        If ListOrder.Count > 0 Then
            before = " ORDER BY "
        End If
        For Each attrOrder In ListOrder
            If attrOrder.OrderAttributeAscending = AscendingOrder Then
                order = order & before & " " & attrOrder.OrderAttributeString
            Else
                order = order & before & " " & attrOrder.OrderAttributeString & " DESC"
            End If
            before = ", "
        Next
        GetOrderString = order
    End Function

#End Region

#Region " Public Properties (for Condition) "

#Region " Clause Filters "

    '-- Generate a Where clause.
    '-- You may overwrite this property to automatically add
    '-- additional conditions. You may use the GetFieldName()
    '-- function if you want to include the table name before
    '-- the attribute name.
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' Read only when Open builds the query, so a change affects the next Open and not a
            ' reader already returned.
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


#End Region


#End Region

#Region " Private Methods "

    Private Sub Init_order_Locations()
        Me.Order = New ArrayList()
		Me.Order.Add(New InvoicePaymentPrintLocationDataReader.OrderAttribute(InvoicePaymentPrintLocationDataReader.Attribute.LocationID, True))
    End Sub

    '''<summary>
    '''Takes a Attribute value and returns the corresponding
    '''attribute name.  This can be used to get the table
    '''name as well as the attribute name.
    '''</summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Must line up with Attribute; the aliases T1, T2 and T3 match the FROM clause built in Open.
    ''' </summary>
    Private Shared attributeNames() As String = { _
        "T1.[LocationID]", _
        "T1.[Location]", _
        "T1.[LocationAddressLine1]", _
        "T1.[LocationAddressLine2]", _
        "T1.[PostcodeGUID]", _
        "T1.[LocationPhone]", _
        "T1.[LocationEmail]", _
        "T1.[LocationFax]", _
        "T2.[Postcode]", _
        "T2.[Suburb]", _
        "T2.[StateID]", _
        "T3.[StateRegion]"}

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
		Me.m_Disposed = False
		scmdbuf = ""
		m_WhereString = ""
    End Sub


#End Region

End Class
End Namespace
