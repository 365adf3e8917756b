' Builds and runs a SQL Server query for appointments that are not invoiced and are dated before
' the server's current time, joined to their item and client rows, and hands back the open data
' reader. Callers set Filter and Order first. Open then rebuilds the data store, adds the filter
' text to the fixed WHERE clause and the ORDER BY text built from the OrderAttribute list, and
' executes the query. Dispose (or Close) closes the reader, then the connection, then the data
' store, and each step runs even if an earlier one throws.
Namespace MPBF.SQL

	Public Class dpAppointmentsNotInvoicedDataReader
		Implements IDisposable
		
		''' <summary>
		''' Each value indexes attributeNames, so this order must match that array entry for entry.
		''' </summary>
		Public Enum Attribute
			AppointmentGUID = 0
			ClientGUID = 1
			AppointmentDate = 2
			ItemDescription = 3
			AppointmentGLGUID = 4
			AppointmentInvoiced = 5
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
				' The column text is looked up once here, and a value outside 0–7 throws
				' IndexOutOfRangeException.
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
				
			End Sub
			
			Public Sub New(ByVal orderAttributeName As Attribute)
				
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
				
			End Sub
			
		End Class
		
		Private filterCondition As String
		Private filterString As String
		Private filterStringCond As String
		Private orderString As String
		Private reverseOrderString As String
		Private orderArray As System.Collections.ArrayList
		
		Private scmdbuf As String
		Private m_WhereString As String
		Private m_Disposed As Boolean
		Private dsDefault As Deklarit.Data.DataStore
		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private cmAppointmentsSelect3 As Deklarit.Data.ReadWriteCommand
		Private AppointmentsSelect3 As System.Data.IDataReader
		
		''' <summary>
		''' The TM1, T2 and T3 prefixes are the table aliases in Open's FROM clause, so ORDER BY
		''' text built from these names is valid only in that query.
		''' </summary>
		Private Shared attributeNames() As String = New String() {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]", "TM1.[AppointmentDate]", "T2.[ItemDescription]", "TM1.[AppointmentGLGUID]", "TM1.[AppointmentInvoiced]", "T3.[FriendlyClientID]", "T3.[PreferredName]"}
		
		Public Sub New()
			
			Me.Init_order_Appointments()
			
			' With the new empty list both strings are empty, and init_reader recomputes them so
			' that Order changes made after construction reach the query.
			Me.orderString = GetOrderString(Me.Order, True)
			Me.reverseOrderString = GetOrderString(Me.Order, False)
		End Sub
		
		Private Sub init_reader()
			
			' A second Open releases the previous reader, connection and data store before new
			' ones replace them.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			
			Me.orderString = GetOrderString(Me.Order, True)
			Me.reverseOrderString = GetOrderString(Me.Order, False)
			
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			
			m_Disposed = False
			
		End Sub
		
		Public Function Open() As System.Data.IDataReader
			
			init_reader()
			
			connDefault = dsDefault.GetReadWriteConnection
			
			' filterString goes in front of the fixed conditions with no connector added here. If
			' Filter was never set it is Nothing, which concatenates as empty.
			m_WhereString = " WHERE " & Me.filterString & "  (TM1.[AppointmentInvoiced] = 0) AND (TM1.[AppointmentDate] < GETDATE())"
			
			scmdbuf = "SELECT " & "TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentDate], T2.[ItemDescription], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], T3.[FriendlyClientID], T3.[PreferredName], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T3.[LastName], T3.[FirstName] FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & " " & Me.orderString & "  "
			
			cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
			cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.Report
			
			' With CloseConnection, closing the returned reader also closes the connection.
			AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
			
			Open = AppointmentsSelect3
			
		End Function
		
		Public Sub Dispose() Implements System.IDisposable.Dispose
			
			If Not (m_Disposed) Then
				
				' The flag is set before any cleanup, so repeated or nested Dispose calls do
				' nothing.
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
		
		Public Property Order() As System.Collections.ArrayList
			Get
				Order = orderArray
			End Get
			Set(ByVal Value As System.Collections.ArrayList)
				orderArray = Value
			End Set
		End Property
		
		''' <summary>
		''' Each element gets DESC when its flag differs from AscendingOrder, so passing False
		''' reverses every direction. For example, [AppointmentDate asc, PreferredName desc] with
		''' True gives " ORDER BY  TM1.[AppointmentDate],  T3.[PreferredName] DESC", and with False
		''' the DESC moves to the first column. An empty list returns "". Non-OrderAttribute
		''' elements throw InvalidCastException.
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
			
			Dim listElement As OrderAttribute
			Dim orderStr As String
			Dim listElementOrderStr As String
			
			orderStr = ""
			listElementOrderStr = ""
			
			If ListOrder.Count > 0 Then
				listElementOrderStr = " ORDER BY "
			End If
			
			For Each listElement In ListOrder
				
				If listElement.OrderAttributeAscending = AscendingOrder Then
					orderStr = orderStr & listElementOrderStr & " " & listElement.OrderAttributeString
				Else
					orderStr = orderStr & listElementOrderStr & " " & listElement.OrderAttributeString & " DESC"
				End If
				
				listElementOrderStr = ", "
				
			Next 
			
			'return order string
			Return orderStr
			
		End Function
		
		Public Property Filter() As String
			Get
				Filter = filterCondition
			End Get
			Set(ByVal Value As String)
				
				Me.filterCondition = Value
				
				' Open embeds the converted filterString, while the getter returns the raw
				' condition.
				Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
				
			End Set
		End Property
		
		Private Sub Init_order_Appointments()
			Order = New System.Collections.ArrayList()
		End Sub
		
		Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
			
			GetAttributeName = attributeNames(attribute)
			
		End Function
		
		Protected Sub Cleanup()
			
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
			
		End Sub
		
		Private Sub Initialize()
			
			' These reset the query buffers so that each Open starts from empty text.
			m_Disposed = False
			scmdbuf = ""
			
			m_WhereString = ""
			
		End Sub
		
	End Class
	
End Namespace
