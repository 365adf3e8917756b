' Runs one read-only SQL Server CE query that returns appointment rows joined to cancellation
' reason, location, practitioner, item, client and ethnicity data, limited to a date range. A
' caller may set Order and Filter before calling Open. Open builds a fresh data store, assembles
' the SELECT from the filter text and ORDER BY text, binds the two dates and returns the open
' reader. Close or Dispose closes the reader, then the connection, then disposes the store.
' Because Open first disposes any earlier store, one instance can be opened again.
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class dpAppointmentSummaryReportDataReader
	Implements IDisposable

#Region "Implementation of Order Clause"
''' <summary>
''' Pairs an Attribute with a sort direction and caches its column text, found in attributeNames by
''' the enum's integer value.
''' </summary>
Public Class OrderAttribute
	Public OrderAttributeName As Attribute
	Public OrderAttributeAscending As Boolean
	Public OrderAttributeString As String
	Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
		MyBase.New
		Me.OrderAttributeName = orderAttributeName
		Me.OrderAttributeAscending = orderAttributeAscending
		Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
	End Sub
	Public Sub New(ByVal orderAttributeName As Attribute)
		MyBase.New
		Me.OrderAttributeName = orderAttributeName
		Me.OrderAttributeAscending = true
		Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
	End Sub
End Class

''' <summary>
''' Each member's ordinal indexes attributeNames, so both lists must keep the same order; for
''' example TypeID is 11 and maps to "T1.[TypeID]".
''' </summary>
Public Enum Attribute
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
End Enum Rem of Enum Attribute
#End Region

Private filterCondition As String
''' <summary>
''' Holds the condition as rewritten by QueryHelper.AddFilterString and goes just before the date
''' test in the WHERE clause; if Filter was never set it is Nothing, which joins as empty text.
''' </summary>
Private filterString As String
Private filterStringCond As String

Private orderString As String 'GetOrderString(Order, True), used when opening cursor
Private reverseOrderString As String
Private orderArray As ArrayList

''' <summary>
''' Order starts empty here, so these strings are empty; init_reader recomputes them, so sort
''' entries added later still apply at Open.
''' </summary>
Public Sub New()
	MyBase.New
	Init_order_Appointments()
	orderString = GetOrderString(Order, true)
	reverseOrderString = GetOrderString(Order, false)
End Sub

Private scmdbuf As String

Private Sub init_reader()
	' Releases the reader, connection and store left by an earlier Open before a new store
	' replaces them.
	If dsDefault IsNot Nothing Then Dispose()
	initialize()
	orderString = GetOrderString(Order, true)
	reverseOrderString = GetOrderString(Order, false)
  dsDefault = new DataStore(new SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
  ' Cleared so that the next Dispose actually runs its close steps.
  m_Disposed = false
End Sub

Private m_WhereString as String

Public Function Open ( startDate As Date, endDate As Date ) As System.Data.IDataReader
init_reader() 
	connDefault = dsDefault.GetReadWriteConnection() 
	' The Filter applies to both tests, and rows with TypeID = 1 are returned whatever the date range.
	m_WhereString = " WHERE " +  filterString  + "  (( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1)"
  scmdbuf = "SELECT T1.[AppointmentGUID], " & _
"T1.[ClientGUID], " & _
"T1.[AppointmentStartTime], " & _
"T1.[AppointmentEndTime], " & _
"T1.[AppointmentItemGUID] AS AppointmentItemGUID, " & _
"T5.[ItemDescription], " & _
"T1.[AppointmentCancelled], " & _
"T7.[Ethnicity], " & _
"T6.[EthnicityGUID], " & _
"T1.[PractitionerID] AS PractitionerID, " & _
"T1.[LabelID] AS LabelID, " & _
"T3.[Location], " & _
"T1.[TypeID], " & _
"T1.[AppointmentDate], " & _
"T2.[CancellationReason], " & _
"T6.[FriendlyClientID], " & _
"T6.[PreferredName], " & _
"T1.[CancellationReasonGUID], " & _
"T6.[LastName], " & _
"T6.[FirstName], " & _
"T4.[UserLastName] AS PractitionerLastName, " & _
"T4.[UserFirstname] AS PractitionerFirstName " & _
"FROM (((((([Appointments] T1 LEFT JOIN [CancellationReason] T2 ON T2.[CancellationReasonGUID] = T1.[CancellationReasonGUID]) " & _
"INNER JOIN [Locations] T3 ON T3.[LocationID] = T1.[LabelID]) " & _
"INNER JOIN [Users] T4 ON T4.[UserID] = T1.[PractitionerID]) " & _
"LEFT JOIN [Items] T5 ON T5.[ItemGUID] = T1.[AppointmentItemGUID]) " & _
"INNER JOIN [Client] T6 ON T6.[ClientGUID] = T1.[ClientGUID]) " & _
"LEFT JOIN [Ethnicity] T7 ON T7.[EthnicityGUID] = T6.[EthnicityGUID])" &  m_WhereString &  " " &  orderString &  "  "

' The text has two ? markers that are bound by position: 0 is the start date and 1 is the end
' date.
cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, false)
  
  with cmAppointmentsSelect3
    ' Adds the two parameters only when the command has none yet, so a reused command does not get
    ' duplicates.
    If .IDbCommand.Parameters.Count = 0 Then
      .IDbCommand.Parameters.Add(New SqlCeParameter("StartDate", Sqldbtype.DateTime))
      .IDbCommand.Parameters.Add(New SqlCeParameter("EndDate", Sqldbtype.DateTime))
    End If
    
    
    .SetParameterDateObject(0,startDate )
    .SetParameterDateObject(1,endDate )
    
    .ErrorMask = .ErrorMask OR ErrorMask.SuppressNotFound
	  ' With CloseConnection, closing the reader also closes its connection; Dispose still closes
	  ' connDefault itself.
	  AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
  
  	Open = AppointmentsSelect3
  
  end with 

End Function

Public Sub Dispose() Implements IDisposable.Dispose
	' The flag makes repeat calls do nothing; the nested Finally blocks still close the connection
	' and dispose the store if closing the reader throws.
	If (Not (m_Disposed)) Then
		m_Disposed = True
		Try
			If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
		Finally
			Try
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
				cleanup()
			End Try
		End Try
	End If
End Sub

Public Sub Close()
	Me.Dispose()
End Sub

Public Property Order() As ArrayList
	Get
		Return Me.orderArray
	End Get
	Set(ByVal Value As ArrayList)
		Me.orderArray = Value
	End Set
End Property

''' <summary>
''' Entries whose direction matches AscendingOrder are plain and the others get DESC; e.g.
''' (Location, ascending) then (AppointmentDate, descending) with True gives " ORDER BY
''' T3.[Location],  T1.[AppointmentDate] DESC"; an empty list gives "".
''' </summary>
Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
Dim orderAttr As OrderAttribute
Dim orderString As String = ""
Dim sepString As String = ""
	If ListOrder.Count > 0 Then
		sepString = " ORDER BY "
		Dim orderAttrEnumerator As System.Collections.IEnumerator
		orderAttrEnumerator = ListOrder.GetEnumerator()
		While orderAttrEnumerator.MoveNext()
			orderAttr = CType(orderAttrEnumerator.Current(), OrderAttribute)
			If (orderAttr.OrderAttributeAscending = AscendingOrder) Then
				orderString = orderString & sepString & " " & orderAttr.OrderAttributeString
			Else
				orderString = orderString & sepString & " " & orderAttr.OrderAttributeString & " " & "DESC"
			End If
			sepString = ", "
		End While
	End If
	Return orderString
End Function

Public Property Filter() As String
	Get
		Return Me.filterCondition
	End Get
	Set(ByVal Value As String)
		filterCondition = Value
		filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
	End Set
End Property

Private Sub Init_order_Appointments()
	Order = New ArrayList()		
End Sub

''' <summary>
''' Indexed by Attribute's ordinal, so an entry added here needs an enum member at the same
''' position.
''' </summary>
Private Shared attributeNames() As String = { _
	"T1.[ClientGUID]", _
	"T1.[AppointmentStartTime]", _
	"T1.[AppointmentEndTime]", _
	"T1.[AppointmentItemGUID]", _
	"T5.[ItemDescription]", _
	"T1.[AppointmentCancelled]", _
	"T7.[Ethnicity]", _
	"T6.[EthnicityGUID]", _
	"T1.[PractitionerID]", _
	"T1.[LabelID]", _
	"T3.[Location]", _
	"T1.[TypeID]", _
	"T1.[AppointmentDate]", _
	"T2.[CancellationReason]", _
	"T6.[FriendlyClientID]", _
	"T6.[PreferredName]" _
	}

Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
	Return attributeNames(CInt(Attribute))
End Function

Protected Sub cleanup( )
	If dsDefault IsNot Nothing Then dsDefault.Dispose()
End Sub

''' <summary>
''' Resets per-open state before init_reader builds the new store and query.
''' </summary>
private sub initialize()
	m_Disposed = False
	scmdbuf = ""
	m_WhereString = ""
end sub

private dsDefault as DataStore 
private connDefault as ReadWriteConnection 
private m_Disposed as Boolean

private cmAppointmentsSelect3 as ReadWriteCommand 
private AppointmentsSelect3 as System.Data.IDataReader 
End Class

End Namespace
