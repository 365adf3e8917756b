' Reads appointment rows from SQL Server, joined to their item, practitioner user and client, and
' hands them back as an open data reader. The constructor starts an empty sort list. Callers may
' set Filter and Order, then call Open with a date range, which builds the SELECT text, binds both
' dates and executes it. Open first disposes any store left from an earlier call. Dispose or Close
' releases the reader, the connection and the data store in that order.
Imports Deklarit.Data
Imports vellaLix.MPBF

Namespace MPBF.SQL
Public Class dpAppointmentsDataReader
	Implements IDisposable

	Public Sub New()
		' Create  order row
		Init_order_Appointments()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub


#Region " Declaration Region "
	''' <summary>
	''' Each value is the index of its column expression in attributeNames and of the matching
	''' column in the reader Open returns. For example, PractitionerFirstName = 12 maps to
	''' T3.[UserFirstname].
	''' </summary>
	Public Enum Attribute
		AppointmentGUID = 0
		ClientGUID = 1
		AppointmentCreated = 2
		AppointmentCreatedBy = 3
		ReminderSent = 4
		ClientHasArrived = 5
		AppointmentNotes = 6
		AppointmentConfirmationLetter = 7
		AppointmentStartTime = 8
		AppointmentDate = 9
		AppointmentEndTime = 10
		PractitionerID = 11
		PractitionerFirstName = 12
		PractitionerLastName = 13
		RecurrenceInfo = 14
		ReminderInfo = 15
		AppointmentConfirmationLetterDate = 16
		AppointmentConfirmationLetterSent = 17
		AllDay = 18
		StatusID = 19
		LabelID = 20
		TypeID = 21
		AppointmentCancelled = 22
		AppointmentItemGUID = 23
		ItemDescription = 24
		AppointmentTypeID = 25
		CancellationReasonGUID = 26
		OutlookEntryID = 27
		AppointmentReferralGUID = 28
		AppointmentGLGUID = 29
		AppointmentInvoiced = 30
		AppointmentLastUpdated = 31
	End Enum

	''' <summary>
	''' The TM1, T2 and T3 prefixes are the table aliases used in Open's FROM clause, so these
	''' strings can go straight into an ORDER BY.
	''' </summary>
	Private Shared attributeNames() As String = { _
	"TM1.[AppointmentGUID]" _
	, "TM1.[ClientGUID]" _
	, "TM1.[AppointmentCreated]" _
	, "TM1.[AppointmentCreatedBy]" _
	, "TM1.[ReminderSent]" _
	, "TM1.[ClientHasArrived]" _
	, "TM1.[AppointmentNotes]" _
	, "TM1.[AppointmentConfirmationLetter]" _
	, "TM1.[AppointmentStartTime]" _
	, "TM1.[AppointmentDate]" _
	, "TM1.[AppointmentEndTime]" _
	, "TM1.[PractitionerID]" _
	, "T3.[UserFirstname]" _
	, "T3.[UserLastName]" _
	, "TM1.[RecurrenceInfo]" _
	, "TM1.[ReminderInfo]" _
	, "TM1.[AppointmentConfirmationLetterDate]" _
	, "TM1.[AppointmentConfirmationLetterSent]" _
	, "TM1.[AllDay]" _
	, "TM1.[StatusID]" _
	, "TM1.[LabelID]" _
	, "TM1.[TypeID]" _
	, "TM1.[AppointmentCancelled]" _
	, "TM1.[AppointmentItemGUID]" _
	, "T2.[ItemDescription]" _
	, "TM1.[AppointmentTypeID]" _
	, "TM1.[CancellationReasonGUID]" _
	, "TM1.[OutlookEntryID]" _
	, "TM1.[AppointmentReferralGUID]" _
	, "TM1.[AppointmentGLGUID]" _
	, "TM1.[AppointmentInvoiced]" _
	, "TM1.[AppointmentLastUpdated]" _
	}

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal attrName As Attribute, ByVal attrAscending As Boolean)
			Me.OrderAttributeName = attrName
			Me.OrderAttributeAscending = attrAscending
			' The column expression is looked up once here, so GetOrderString needs no access to
			' the shared table.
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
		Public Sub New(ByVal attrName As Attribute)
			Me.OrderAttributeName = attrName
			Me.OrderAttributeAscending = True
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
	End Class

#End Region

	''' <summary>
	''' Holds the raw filter text; filterString holds the form produced by QueryHelper, which is
	''' what Open inserts into the SQL.
	''' </summary>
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

	Private Sub init_reader()

		' Disposing here closes a reader and connection left by an earlier Open. After an explicit
		' Dispose, m_Disposed is already True, so this call returns at once.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()

		' The sort text is rebuilt on every Open, so changes to Order made after construction take
		' effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		' A new data store is built for each Open from the configured connection string; Cleanup
		' disposes it.
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		m_Disposed = False

		'0-   TM1.[AppointmentGUID]
		'1-   TM1.[ClientGUID]
		'2-   TM1.[AppointmentCreated]
		'3-   TM1.[AppointmentCreatedBy]
		'4-   TM1.[ReminderSent]
		'5-   TM1.[ClientHasArrived]
		'6-   TM1.[AppointmentNotes]
		'7-   TM1.[AppointmentConfirmationLetter]
		'8-   TM1.[AppointmentStartTime]
		'9-   TM1.[AppointmentDate]
		'10-  TM1.[AppointmentEndTime]
		'11-  TM1.[PractitionerID]
		'12-  T3.[UserFirstname]
		'13-  T3.[UserLastName]
		'14-  TM1.[RecurrenceInfo]
		'15-  TM1.[ReminderInfo]
		'16-  TM1.[AppointmentConfirmationLetterDate]
		'17-  TM1.[AppointmentConfirmationLetterSent]
		'18-  TM1.[AllDay]
		'19-  TM1.[StatusID]
		'20-  TM1.[LabelID]
		'21-  TM1.[TypeID]
		'22-  TM1.[AppointmentCancelled]
		'23-  TM1.[AppointmentItemGUID]
		'24-  T2.[ItemDescription]
		'25-  TM1.[AppointmentTypeID]
		'26-  TM1.[CancellationReasonGUID]
		'27-  TM1.[OutlookEntryID]
		'28-  TM1.[AppointmentReferralGUID]
		'29-  TM1.[AppointmentGLGUID]
		'30-  TM1.[AppointmentInvoiced]
		'31-  TM1.[AppointmentLastUpdated]

	End Sub

	'Inserted params called StartDate & EndDate
	Public Function Open(ByVal startDate As DateTime, ByVal endDate As DateTime) As IDataReader
		Init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		' filterString goes in as is, between WHERE and the date test, so it must be empty or end
		' in a connective for the SQL to parse. An unset filter is Nothing, which VB concatenates
		' as an empty string. The parentheses keep the OR inside the date test. Rows match when
		' AppointmentDate lies in the inclusive range, or when TypeID is 1, whatever the date.
		m_WhereString = " WHERE " & filterString & "  (( TM1.[AppointmentDate] >= @StartDate and TM1.[AppointmentDate] <= @EndDate) or TM1.[TypeID] = 1)"

		' The column order follows the Attribute enum for ordinals 0 to 31; client LastName and
		' FirstName follow at 32 and 33. The LEFT JOIN keeps appointments with no item, giving a
		' null ItemDescription. The INNER JOINs drop appointments with no matching user or client
		' row.
		scmdbuf = "SELECT TM1.[AppointmentGUID]" & _
		", TM1.[ClientGUID]" & _
		", TM1.[AppointmentCreated]" & _
		", TM1.[AppointmentCreatedBy]" & _
		", TM1.[ReminderSent]" & _
		", TM1.[ClientHasArrived]" & _
		", TM1.[AppointmentNotes]" & _
		", TM1.[AppointmentConfirmationLetter]" & _
		", TM1.[AppointmentStartTime]" & _
		", TM1.[AppointmentDate]" & _
		", TM1.[AppointmentEndTime]" & _
		", TM1.[PractitionerID] AS PractitionerID" & _
		", T3.[UserFirstname] AS PractitionerFirstName" & _
		", T3.[UserLastName] AS PractitionerLastName" & _
		", TM1.[RecurrenceInfo]" & _
		", TM1.[ReminderInfo]" & _
		", TM1.[AppointmentConfirmationLetterDate]" & _
		", TM1.[AppointmentConfirmationLetterSent]" & _
		", TM1.[AllDay]" & _
		", TM1.[StatusID]" & _
		", TM1.[LabelID]" & _
		", TM1.[TypeID]" & _
		", TM1.[AppointmentCancelled]" & _
		", TM1.[AppointmentItemGUID] AS AppointmentItemGUID" & _
		", T2.[ItemDescription]" & _
		", TM1.[AppointmentTypeID]" & _
		", TM1.[CancellationReasonGUID]" & _
		", TM1.[OutlookEntryID]" & _
		", TM1.[AppointmentReferralGUID]" & _
		", TM1.[AppointmentGLGUID]" & _
		", TM1.[AppointmentInvoiced]" & _
		", TM1.[AppointmentLastUpdated]" & _
		", T4.[LastName]" & _
		", T4.[FirstName]" & _
		" FROM ((([Appointments]" & _
		" TM1" & _
		" LEFT JOIN [Items]" & _
		" T2" & _
		" ON T2.[ItemGUID] = TM1.[AppointmentItemGUID])" & _
		" INNER JOIN [Users]" & _
		" T3" & _
		" ON T3.[UserID] = TM1.[PractitionerID])" & _
		" INNER JOIN [Client] T4" & _
		" ON T4.[ClientGUID] = TM1.[ClientGUID])" & _
		m_WhereString & _
		" " & _
		orderString & _
		"  "

		cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
		' Parameters are added only when the command has none, so a command that already carries
		' them does not get duplicates.
		If (cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0) Then
			Call cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", DbType.Date))
			Call cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", DbType.Date))
		End If

		' Indexes 0 and 1 follow the order in which @StartDate and @EndDate were added.
		Call cmAppointmentsSelect3.SetParameterDateObject(0, startDate)
		Call cmAppointmentsSelect3.SetParameterDateObject(1, endDate)

		cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)

		' With CloseConnection, closing the reader also closes its connection. The reader is also
		' kept in a field so that Dispose can close it if the caller does not.
		AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader( _
		CommandBehavior.CloseConnection)

		Return AppointmentsSelect3
	End Function

#Region "IDisposable Members"
	Public Sub Dispose() Implements IDisposable.Dispose
		' The flag is set before any release step, so a repeated or re-entrant call does nothing.
		If m_Disposed Then Return

		m_Disposed = True

		' The nested Finally blocks make each release step run even when an earlier one throws.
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
			Me.orderArray = Value
		End Set
	End Property
	''' <summary>
	''' Each entry gets DESC when its Ascending flag differs from AscendingOrder, so False flips
	''' every direction. For example, [StartTime ascending, PractitionerLastName descending] with
	''' True gives " ORDER BY  TM1.[AppointmentStartTime],  T3.[UserLastName] DESC"; with False,
	''' DESC moves to the first column. An empty list gives "". A list set to Nothing throws a
	''' NullReferenceException at Count.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim attrString As String = ""
		Dim orderString As String = ""
		Dim prefix As String = ""
		Dim orderAttr As OrderAttribute
		Dim orderAttrString As String

		If ListOrder.Count > 0 Then prefix = " ORDER BY "
		For Each orderAttr In ListOrder
			orderAttrString = orderAttr.OrderAttributeString
			If orderAttr.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & prefix & " " & orderAttrString
			Else
				orderString = orderString & prefix & " " & orderAttrString & " DESC"
			End If
			prefix = ", "
		Next orderAttr

		Return orderString
	End Function

	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			' The processed string is computed whenever the filter is set, so Open uses whatever
			' filter was set last.
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Appointments()
		Order = New ArrayList()
	End Sub

	''' <summary>
	''' Values outside 0 to 31 throw an IndexOutOfRangeException.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
		Return attributeNames(attributeValue)
	End Function


	Protected Sub Cleanup()
		' dsDefault is not set to Nothing here, so the next init_reader still sees it and calls
		' Dispose, which returns at once because m_Disposed is already True.
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		' This clears the flag so that a later Dispose releases the new reader and connection.
		m_Disposed = False
		scmdbuf = ""
		m_WhereString = ""
	End Sub

#End Region

End Class

End Namespace
