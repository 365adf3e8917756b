' Runs a parameterized SELECT over Appointments joined to Client for one client GUID and returns
' the open data reader. Open builds the SQL from the Filter fragment, a fixed ClientGUID predicate
' and an ORDER BY taken from the Order list, which defaults to start time descending. Each Open
' first disposes any earlier run, then creates a new DataStore, connection and command. Dispose
' closes the reader, then the connection, then the store, and each step runs even if the one
' before it throws.
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class dpClientAppointmentsDataReader
Implements IDisposable

	' Filter fields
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
	Private cmAppointmentsSelect3 As ReadWriteCommand

	Private AppointmentsSelect3 As IDataReader

	' Exposed enumeration to identify the attributes
	Public Enum Attribute
		ClientGUID = 0
		AppointmentGUID = 1
		AppointmentStartTime = 2
		AppointmentCancelled = 3
		AppointmentGLGUID = 4
		FriendlyClientID = 5
		PreferredName = 6
	End Enum

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' Indexed by Attribute values, so this order must match the enum. T1 is Appointments and T2 is
	''' Client in the query.
	''' </summary>
	Private Shared attributeNames() As String = New String() _
		{"T1.[ClientGUID]", "T1.[AppointmentGUID]", "T1.[AppointmentStartTime]", "T1.[AppointmentCancelled]", "T1.[AppointmentGLGUID]", "T2.[FriendlyClientID]", "T2.[PreferredName]"} 


	Public Sub New()
		MyBase.New()
		Init_order_Appointments()
		' init_reader recomputes both strings on every Open, so changes to Order made after
		' construction still take effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Private Sub init_reader()
		' Releases the reader, connection and store left by a previous Open. If they were already
		' disposed, the m_Disposed guard makes this a no-op.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	Public Function Open(ByVal clientGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		' If Filter was never set, filterString is Nothing and adds nothing, which leaves only the
		' ClientGUID predicate. The ? marker is bound positionally to parameter 0.
		Me.m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = ?"
		scmdbuf = "SELECT T1.[ClientGUID], T1.[AppointmentGUID], T1.[AppointmentStartTime], T1.[AppointmentCancelled], T1.[AppointmentGLGUID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + Me.m_WhereString + " " + orderString + "  "
		cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
		' The parameter is added only when the command has none, so exactly one ClientGUID
		' parameter sits at index 0 for SetParameter.
		If (cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0) Then
			cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect3.SetParameter(0, clientGUID)
		' ORs NoRowsFound into the mask and keeps any flags already set.
		cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.NoRowsFound
		' With CloseConnection, closing the returned reader also closes its connection.
		AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
		Return AppointmentsSelect3
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		' Repeated Dispose or Close calls do nothing until init_reader clears the flag.
		If m_Disposed Then Return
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
	End Sub

	Public Sub Close()
		Dispose()
	End Sub

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' For the default list with AscendingOrder True, this gives " ORDER BY
	''' T1.[AppointmentStartTime] DESC". With False it drops the DESC, so False reverses every
	''' column. An empty list gives "".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim OrderAttr As OrderAttribute
		Dim ResultString As String = ""
		Dim SeparatorString As String = ""
		If ListOrder.Count > 0 Then SeparatorString = " ORDER BY "
		For Each OrderAttr In ListOrder
			If (OrderAttr.OrderAttributeAscending = AscendingOrder) Then
				ResultString = ResultString & SeparatorString & " " & OrderAttr.OrderAttributeString
			Else
				ResultString = ResultString & SeparatorString & " " & OrderAttr.OrderAttributeString & " DESC"
			End If
			SeparatorString = ", "
		Next
		Return ResultString
	End Function

	''' <summary>
	''' Filter applyed to the data-reader
	''' </summary>
	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			' The fragment is precomputed here but only used by the next Open.
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Appointments()
		Order = New ArrayList()
		Order.Add(New OrderAttribute(Attribute.AppointmentStartTime, False))
	End Sub

	' Retrives the attribute name given the enumerator positional value
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		' An enum value outside 0 to 6 throws IndexOutOfRangeException.
		Return attributeNames(attribute)
	End Function

	''' <summary>
	''' Releases all the resources taken
	''' </summary>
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
