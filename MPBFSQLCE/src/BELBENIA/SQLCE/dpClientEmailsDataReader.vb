' Runs a SQL Server Compact query that joins each Email row to its Client row and returns an open
' IDataReader to the caller. A caller may set Order and Filter first. Open then rebuilds the sort
' text, creates a new DataStore and connection, and runs the SELECT. Dispose or Close releases all
' three, and each later Open first disposes what the previous one left open.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Namespace MPBF.SQLCE
Public Class dpClientEmailsDataReader
Implements IDisposable
	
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
	
	Private cmEmailSelect3 As ReadWriteCommand
	Private EmailSelect3 As IDataReader
	
	
	Public Sub New()
		Call Init_order_Email()
	
		' Order is still empty here, so both strings start empty; init_reader computes them again
		' so an Order set later is used.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub


	Private Sub init_reader()
		' A second Open on the same object first closes the earlier reader and connection and
		' disposes the old DataStore.
		If dsDefault IsNot Nothing Then Dispose()
		Call Initialize()
	
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub
	
	Public Function Open(ByVal lastApptDate As System.DateTime) As IDataReader
		Call init_reader()
	
		connDefault = dsDefault.GetReadWriteConnection
	
		' If Filter was never set, filterString is Nothing and this gives only spaces, so the
		' query has no WHERE clause.
		m_WhereString = "" & filterString & "  "
	
	
		scmdbuf = "SELECT T1.[EmailGUID], T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[EmailAddress], T1.[PrimaryEmail], T2.[MailingList], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Email] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
	
		cmEmailSelect3 = connDefault.GetNewCommand(scmdbuf, False)
		cmEmailSelect3.ErrorMask = ((cmEmailSelect3.ErrorMask Or ErrorMask.NoRowsAffected))
		' With CloseConnection, closing the returned reader also closes the connection; Dispose
		' closes both if they are still open.
		EmailSelect3 = cmEmailSelect3.ExecuteReader(CommandBehavior.CloseConnection)
	
		Return (EmailSelect3)
	
	End Function

	Public Overloads Sub Dispose() Implements IDisposable.Dispose 
		If Not m_Disposed Then
			m_Disposed = True
			' The nested Finally blocks close the connection and run Cleanup even when closing the
			' reader throws.
			Try
				If EmailSelect3 IsNot Nothing Then EmailSelect3.Close()
			
			Finally
	
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Call Cleanup()
				
				End Try
			End Try
		End If
	End Sub
	Public Overloads Sub Close()
		Call Dispose()
	End Sub
	
	'/ Orders the this DataReader
	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
	
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property
	
	''' <summary>
	''' Builds the ORDER BY text: the first key is prefixed with ' ORDER BY ' and each later key
	''' with ', '. A key whose ascending flag equals AscendingOrder is written plain, and any other
	''' key gets DESC, so passing False reverses every direction. For example, FirstName ascending
	''' then LastName descending gives ' ORDER BY  T2.[FirstName],  T2.[LastName] DESC' for True and
	''' ' ORDER BY  T2.[FirstName] DESC,  T2.[LastName]' for False. An empty list gives an empty
	''' string.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
	
		Dim key As OrderAttribute
	
		Dim conjunc As String
		Dim sGetOrderString As String
		
		sGetOrderString = ""
		conjunc = ""
		
		If ListOrder.Count > 0 Then
			conjunc = " ORDER BY "
		End If
			
		For Each key In ListOrder
			If (key.OrderAttributeAscending = AscendingOrder) Then
				sGetOrderString = sGetOrderString + IIf(conjunc = ",", ", ", conjunc) + " " + key.OrderAttributeString
			Else
				sGetOrderString = sGetOrderString + IIf(conjunc = ",", ", ", conjunc) + " " + key.OrderAttributeString + " DESC"
			End If
			conjunc = ", "
		Next
	
		Return (sGetOrderString)
	
	End Function

	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
	
		Set(ByVal Value As String)
			filterCondition = Value
			' The condition is converted once when it is set; Open reads filterString, so Filter
			' must be set before Open.
			filterString = QueryHelper.GetFilterString(filterCondition)
			filterStringCond = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	'/ Define the order array for datastore Email.
	Private Sub Init_order_Email()
		Order = New ArrayList
	
	
	
	End Sub
	
	Public Overloads Shared Function GetAttributeName(ByVal attribute As Attribute) As String
	
		' Enum values 0 to 7 are used directly as positions in attributeNames, so the enum and the
		' array must keep the same order.
		GetAttributeName = attributeNames(attribute)
	
	End Function
	
	'/ Overload this method to dispose any other private member
	'/ that has not been dispose by the Initialize() method.
	Protected Overloads Sub Cleanup()
	
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	
	End Sub
	
	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
	
		m_WhereString = "" 'Declare here to avoid reinitialize and the chance of a compiler error.
	End Sub
	
	''' <summary>
	''' The T1 and T2 aliases in these expressions must match the FROM clause built in Open.
	''' </summary>
	Private Shared attributeNames As String() = New String() {"T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "T1.[EmailAddress]", "T1.[PrimaryEmail]", "T2.[MailingList]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}
	
	Public Enum Attribute
		ClientGUID = 0
		FirstName = 1
		LastName = 2
		EmailAddress = 3
		PrimaryEmail = 4
		MailingList = 5
		FriendlyClientID = 6
		PreferredName = 7
	
	End Enum
	
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
	
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
	
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
	
	End Class
	
	#Region " GetOrder... Methods"
	#End Region
	
End Class
End Namespace
