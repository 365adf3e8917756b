' Returns an open IDataReader with one row per client of a given entry type who has appointments,
' optionally limited to a date range, along with client details and ethnicity. Appointments are
' joined to Users on the practitioner and to Client. Ethnicity is left-joined, so clients without
' one still appear with a null value. Open builds the SQL from its arguments and the current
' Order, then opens a new DataStore and connection. Dispose or Close releases them.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Namespace MPBF.SQLCE
Public Class dpClientExportDataReader
Implements IDisposable
	
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	
	Private orderString As String
	Private reverseOrderString As String
	
	Private orderArray As ArrayList
	
	Private scmdbuf As String
	Private sWhereString As String
	Private dktmp_char2 As String
	
	Private m_Disposed As Boolean
	
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	
	Private cmAppointmentsSelect7 As ReadWriteCommand
	Private AppointmentsSelect7 As IDataReader
	
	
	Public Sub New()
		Call Init_order_Appointments()
	
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub


	''' <summary>
	''' The order strings are computed again from the current Order, so changes made after
	''' construction take effect at the next Open.
	''' </summary>
	Private Sub init_reader()
		If dsDefault IsNot Nothing Then Dispose()
		Call Initialize()
	
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub
	
	Public Function Open(ByVal clientEntryTypeID As Integer, ByVal startDate As System.DateTime, ByVal endDate As System.DateTime) As IDataReader
		Call init_reader()
	
		connDefault = dsDefault.GetReadWriteConnection
	
		' DISTINCT merges the many appointment rows of one client into a single row, because no
		' appointment column is selected.
		scmdbuf = "SELECT DISTINCT T1.[ClientGUID], T3.[FirstName], T3.[LastName], T3.[DateOfBirth], T3.[Gender], T3.[MailingList], T3.[ClientEntryTypeID], T3.[ThirdPartyBillableGUID], T3.[Deceased], T4.[Ethnicity], T3.[FriendlyClientID], T3.[PreferredName] FROM ((([Appointments] T1 INNER JOIN [Users] T2 ON T2.[UserID] = T1.[PractitionerID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])"
	
		scmdbuf = scmdbuf + " WHERE (T3.[ClientEntryTypeID] = " + StringUtil.Str(clientEntryTypeID, 5, 0) + ")"
	
		sWhereString = ""
		' A DateTime left at its default equals Nothing in Visual Basic, so that bound is skipped.
		' With neither date given, the query filters on entry type only.
		If (startDate <> Nothing) Then
			' A date later than 1 January 1753 is quoted as text from DateTimeUtil.DToC. Any
			' earlier date is replaced by that day, the lowest value SQL Server's datetime type
			' accepts.
			sWhereString = sWhereString + " and (T1.[AppointmentDate] >= " + CStr(IIf(startDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" + DateTimeUtil.DToC(startDate, 0) + "'", "convert( DATETIME, '17530101', 112 )")) + ")"
		End If
		If (endDate <> Nothing) Then
			sWhereString = sWhereString + " and (T1.[AppointmentDate] <= " + CStr(IIf(endDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" + DateTimeUtil.DToC(endDate, 0) + "'", "convert( DATETIME, '17530101', 112 )")) + ")"
		End If
		scmdbuf = scmdbuf + sWhereString
		' The sort text is appended only when it is not blank after trailing spaces are trimmed;
		' it is blank whenever Order is empty.
		If (String.Compare(orderString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0) Then
			scmdbuf = scmdbuf + orderString
		End If
	
		cmAppointmentsSelect7 = connDefault.GetNewCommand(scmdbuf, False)
		cmAppointmentsSelect7.ErrorMask = ((cmAppointmentsSelect7.ErrorMask Or ErrorMask.NoRowsAffected))
		' With CloseConnection, closing the returned reader also closes the connection.
		AppointmentsSelect7 = cmAppointmentsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
	
		Return (AppointmentsSelect7)
	
	End Function

	Public Overloads Sub Dispose() Implements IDisposable.Dispose 
		If Not m_Disposed Then
			m_Disposed = True
			' m_Disposed is set before any release step, so repeated calls do nothing. Each step's
			' Finally ensures that a throw while closing the reader still leaves the connection
			' closed and the DataStore disposed.
			Try
				If AppointmentsSelect7 IsNot Nothing Then AppointmentsSelect7.Close()
			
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
	''' Each OrderAttribute adds its column, with ' ORDER BY ' before the first and ', ' before the
	''' rest. A key whose ascending flag differs from AscendingOrder gets DESC. For example,
	''' ClientGUID ascending and LastName descending give ' ORDER BY  T1.[ClientGUID],
	''' T3.[LastName] DESC' for True, and both directions are reversed for False.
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

	'/ Define the order array for datastore Appointments.
	Private Sub Init_order_Appointments()
		Order = New ArrayList
	
	End Sub
	
	Public Overloads Shared Function GetAttributeName(ByVal attribute As Attribute) As String
	
		' The enum value indexes attributeNames directly, so values 0 to 11 must stay aligned with
		' the array.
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
		sWhereString = ""
	
		dktmp_char2 = "" 'Declare here to avoid reinitialize and the chance of a compiler error.
	End Sub
	
	''' <summary>
	''' Sort column expressions in Attribute enum order; the aliases T1, T3 and T4 refer to the
	''' tables joined in Open.
	''' </summary>
	Private Shared attributeNames As String() = New String() {"T1.[ClientGUID]", "T3.[FirstName]", "T3.[LastName]", "T3.[DateOfBirth]", "T3.[Gender]", "T3.[MailingList]", "T3.[ClientEntryTypeID]", "T3.[ThirdPartyBillableGUID]", "T3.[Deceased]", "T4.[Ethnicity]", "T3.[FriendlyClientID]", "T3.[PreferredName]"}
	
	Public Enum Attribute
		ClientGUID = 0
		FirstName = 1
		LastName = 2
		DateOfBirth = 3
		Gender = 4
		MailingList = 5
		ClientEntryTypeID = 6
		ThirdPartyBillableGUID = 7
		Deceased = 8
		Ethnicity = 9
		FriendlyClientID = 10
		PreferredName = 11
	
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
