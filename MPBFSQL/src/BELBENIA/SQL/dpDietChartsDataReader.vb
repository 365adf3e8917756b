' Opens a forward-only reader over consultations joined to their appointments for one client,
' returning the columns listed in attributeNames. Order and Filter are set beforehand; Open
' rebuilds the order text, creates a fresh DataStore, runs the query and returns the live reader.
' Closing that reader closes its connection, and Close or Dispose here releases reader, connection
' and store in turn, so one instance can be opened again.
Imports Deklarit.Data
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient


Namespace MPBF.SQL
'-----------------------
'This class is used to open a data reader on the data of a chart
'-----------------------
Public Class dpDietChartsDataReader
	Implements IDisposable


	''' <summary>
	''' Each member's numeric value is its index into attributeNames, so members and array entries
	''' must stay in the same order.
	''' </summary>
	Enum Attribute
		ClientGUID
		AppointmentGUID
		AppointmentDate
		ConsultationGUID
		CNumeric1
		CNumeric2
		CNumeric3
		CNumeric4
		CNumeric5
		CNumeric6
		CNumeric7
		CNumeric8
		CNumeric9
	End Enum

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(orderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(orderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' Order must exist before GetOrderString reads its Count; it starts empty, so no ORDER BY is
	''' emitted unless entries are added.
	''' </summary>
	Sub New()
		Init_order_Consultation()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	''' <summary>
	''' The aliases match the query in Open: T2 is Appointments and TM1 is Consultation, so ordering
	''' by ClientGUID uses T2.[ClientGUID].
	''' </summary>
	Private Shared attributeNames As String() = New String() {"T2.[ClientGUID]", "TM1.[AppointmentGUID]", "T2.[AppointmentDate]", "TM1.[ConsultationGUID]", "TM1.[CNumeric1]", "TM1.[CNumeric2]", "TM1.[CNumeric3]", "TM1.[CNumeric4]", "TM1.[CNumeric5]", "TM1.[CNumeric6]", "TM1.[CNumeric7]", "TM1.[CNumeric8]", "TM1.[CNumeric9]"}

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
	Private cmConsultationSelect3 As ReadWriteCommand
	Private ConsultationSelect3 As IDataReader


	Private Sub init_reader()
		' A previous Open leaves its store, connection and reader open; they are released here
		' before being replaced. Dispose sets m_Disposed, which Initialize clears again.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		' Recomputed on each Open so changes to Order made after construction take effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	'-----------------------
	'This function is used to open a data reader on the data
	'-----------------------
	Public Function Open(ByVal clientGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection

		' Filter text, if any, is inserted verbatim between WHERE and the client condition; if
		' Filter was never set, filterString is Nothing and adds nothing.
		m_WhereString = " WHERE " + filterString + "  T2.[ClientGUID] = @ClientGUID"

		scmdbuf = "SELECT T2.[ClientGUID], TM1.[AppointmentGUID], T2.[AppointmentDate], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" + m_WhereString + " " + orderString + "  "
		cmConsultationSelect3 = connDefault.GetCommand(scmdbuf, False)
		' The parameter is added only when the command has none, so index 0 in SetParameter refers
		' to it.
		If cmConsultationSelect3.IDbCommand.Parameters.Count = 0 Then
			cmConsultationSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.[Guid]))
		End If
		cmConsultationSelect3.SetParameter(0, clientGUID)
		cmConsultationSelect3.ErrorMask = cmConsultationSelect3.ErrorMask Or ErrorMask.CustomException
		' CloseConnection ties the connection to the returned reader; Open releases nothing
		' itself, so the caller must close the reader or call Close here.
		ConsultationSelect3 = cmConsultationSelect3.ExecuteReader(CommandBehavior.CloseConnection)
		Return ConsultationSelect3

	End Function

	'-----------------------
	' Implementation of IDisposable.Dispose
	'-----------------------
	Public Sub Dispose() Implements IDisposable.Dispose
		' Repeated Close or Dispose calls do nothing until the next Open resets the flag.
		If Not m_Disposed Then
			m_Disposed = True
			' The nested Try/Finally blocks run each release step even if the one before it
			' throws.
			Try
				If ConsultationSelect3 IsNot Nothing Then ConsultationSelect3.Close()
			Finally
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	'-----------------------
	' Closes the reader
	'-----------------------
	Public Sub Close()
		Dispose()
	End Sub


	'------------------------------
	' Implementation of attribute order
	'------------------------------
	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim Order As OrderAttribute
		Dim s As String = ""
		Dim OrderBy As String = ""
		' Example: entries (ClientGUID ascending, AppointmentDate descending) with AscendingOrder
		' True give " ORDER BY  T2.[ClientGUID],  T2.[AppointmentDate] DESC"; False flips both
		' directions. An empty list returns "", and an Order set to Nothing throws on Count.
		If ListOrder.Count > 0 Then OrderBy = " ORDER BY "
		For Each Order In ListOrder
			If Order.OrderAttributeAscending = AscendingOrder Then
				s = s + OrderBy + " " + Order.OrderAttributeString
			Else
				s = s + OrderBy + " " + Order.OrderAttributeString + " DESC"
			End If
			OrderBy = ", "
		Next
		Return s
	End Function

	'------------------------------
	' Implementation of attribute filter
	'------------------------------
	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Consultation()
		Order = New ArrayList
	End Sub


	Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function


	'------------------------------
	' Cleanup the schema
	'------------------------------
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
