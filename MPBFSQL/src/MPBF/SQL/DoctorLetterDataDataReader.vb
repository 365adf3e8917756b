' Fetches the details for a single appointment: its times, the practitioner's name and title, and
' the booked location with its postcode and suburb. It returns them as an open data reader over a
' parameterized SQL Server query. The constructor sets a default ascending sort on the appointment
' key and builds the ORDER BY text from it. Open rebuilds that text from the current Order,
' creates a fresh data store, and joins the optional Filter text and the order into the query
' before executing it. Dispose closes the reader, then the connection, then the data store, using
' nested Finally blocks so each release still runs if an earlier one throws.
Imports Deklarit.Data


Namespace MPBF.SQL
	Public Class DoctorLetterDataDataReader
		Implements IDisposable

		Public Sub New()
			Init_order_Appointments()
			
			' Built here and rebuilt on every Open, so replacing Order after construction changes
			' the sort of the next query.
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)

		End Sub

		Private Sub init_reader()
			' A reader opened again without Dispose releases the previous store, connection and
			' reader first.
			If dsDefault IsNot Nothing Then
				Dispose()
			End If
			Initialize()
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			' Each open creates its own data store with the configured connection string, bound to
			' the shared transaction slot name.
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub

		Public Enum Attribute
			AppointmentGUID
			AppointmentStartTime
			AppointmentDate
			PractitionerFirstName
			PractitionerLastName
			PractitionerTitleGUID
			Title
			LabelID
			Location
			LocationAddressLine1
			LocationAddressLine2
			PostcodeGUID
			Postcode
			LocationPhone
			LocationEmail
			LocationFax
			Suburb
		End Enum
		'Primary Key: AppointmentGUID		
		Private AppointmentsSelect3 As IDataReader
		' Fill methods for operation AppointmentsSelect3		
		Private Sub Init_order_Appointments()
			Order = New ArrayList()	'ArrayList<OrderAttribute>			
			Order.Add(New OrderAttribute(DoctorLetterDataDataReader.Attribute.AppointmentGUID, True))
		End Sub
		
		Public Function Open(ByVal appointmentGUID As System.Guid) As IDataReader
			Init_reader()

			connDefault = dsDefault.GetReadWriteConnection()
			
			' A Filter that was never set leaves filterString as Nothing, which & turns into an
			' empty string, giving just the key condition.
			m_WhereString = " WHERE " & filterString & "  TM1.[AppointmentGUID] = @AppointmentGUID"
			' Client and the practitioner's user are inner joins, so an appointment missing either
			' row returns no record. The title, last-updating user and postcode are left joins and
			' may come back null.
			scmdbuf = "SELECT " & "TM1.[AppointmentGUID], " & "TM1.[AppointmentStartTime], " & "TM1.[AppointmentDate], " & "T5.[UserFirstname] AS PractitionerFirstName, " & "T5.[UserLastName] AS PractitionerLastName, " & "T5.[UserTitleGUID] AS PractitionerTitleGUID, " & "T4.[Title], " & "TM1.[LabelID] AS LabelID, " & "T6.[Location], " & "T6.[LocationAddressLine1], " & "T6.[LocationAddressLine2], " & "T6.[PostcodeGUID], " & "T7.[Postcode], " & "T6.[LocationPhone], " & "T6.[LocationEmail], " & "T6.[LocationFax], " & "T7.[Suburb], " & "TM1.[ClientGUID], " & "T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & "T3.[UserTitleGUID] AS UserTitleGUID, " & "TM1.[PractitionerID] AS PractitionerID " & "FROM " & "(((((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID]) INNER JOIN [Users] T5 ON T5.[UserID] = TM1.[PractitionerID]) INNER JOIN [Locations] T6 ON T6.[LocationID] = TM1.[LabelID]) LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID])" & m_WhereString & " " & orderString & "  "
			cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
			' The parameter is added only when the command has none, so a command that already
			' carries parameters does not get a duplicate @AppointmentGUID. SetParameter below
			' relies on it sitting at index 0.
			If CType(cmAppointmentsSelect3, Command).IDbCommand.Parameters.Count = 0 Then
			CType(cmAppointmentsSelect3, Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
			End If
			CType(cmAppointmentsSelect3, Command).SetParameter(0, appointmentGUID)
			' Adds the record-not-found flag to whatever error mask the command already has,
			' rather than replacing it.
			CType(cmAppointmentsSelect3, Command).ErrorMask = CType(cmAppointmentsSelect3, Command).ErrorMask Or ErrorMask.Except_RecordNotFound
			' With CloseConnection, closing the returned reader also closes its connection.
			' Dispose closes the same reader again.
			AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
			Return AppointmentsSelect3
			
		End Function

		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmAppointmentsSelect3 As ReadWriteCommand
		Private m_Disposed As Boolean

		Public Sub Dispose() _
		 Implements IDisposable.Dispose
			If Not m_Disposed Then
				' The flag is set before releasing anything, so repeated Dispose or Close calls do
				' nothing until init_reader clears it.
				m_Disposed = True
				Try
					If AppointmentsSelect3 IsNot Nothing Then
						AppointmentsSelect3.Close()
					End If
				Finally
					Try
						If connDefault IsNot Nothing Then
							connDefault.Close()
						End If
					Finally
						Cleanup()
					End Try
				End Try
			End If
		End Sub

		Public Sub Close()
			Dispose()
		End Sub

		Private orderArray As ArrayList	'ArrayList<OrderAttribute>	
		Public Property Order() As ArrayList	'ArrayList<OrderAttribute>
			Get
				
				Return orderArray
				
			End Get
			Set(ByVal Value As ArrayList)	'ArrayList<OrderAttribute>
				
				orderArray = Value
				
			End Set
		End Property

		''' <summary>
		''' With the default order, ascending True gives " ORDER BY  TM1.[AppointmentGUID]" and
		''' False gives the same text followed by " DESC". An empty list gives an empty string, so
		''' no clause is added.
		''' </summary>
		Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String	'ArrayList<OrderAttribute>
			Dim text As String
			Dim ob As Object
			Dim oa As OrderAttribute
			Dim first As Boolean = True
			Dim res As String = ""
			Dim sc As String = ""

			If ListOrder.Count > 0 Then
				sc = " ORDER BY "
			End If
			For	Each oa In ListOrder
				If oa.OrderAttributeAscending = AscendingOrder Then
					res &= sc & " " & oa.OrderAttributeString
				Else
					res &= sc & " " & oa.OrderAttributeString & " DESC"
				End If
				' After the first entry, the separator becomes a comma, so entries are listed in
				' the order they were added.
				sc = ", "
			Next

			Return res

		End Function

		Private filterCondition As String
		Private filterString As String
		Private filterStringCond As String 
		Public Property Filter() As String
			Get
				Return filterCondition
			End Get
			Set(Value As String)
				filterCondition = Value
				' The raw condition is kept for the getter, while the helper's result is what Open
				' places before the key condition.
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property

		Public Class OrderAttribute
			Public OrderAttributeName As DoctorLetterDataDataReader.Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String
			Public Sub New(orderAttributeName As DoctorLetterDataDataReader.Attribute, orderAttributeAscending As Boolean)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				' Looks up the column expression by the enum's numeric value, so the sort uses the
				' underlying column rather than the select alias.
				Me.OrderAttributeString = DoctorLetterDataDataReader.attributeNames(Me.OrderAttributeName)
			End Sub
			Public Sub New(orderAttributeName As DoctorLetterDataDataReader.Attribute)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = DoctorLetterDataDataReader.attributeNames(Me.OrderAttributeName)
			End Sub
		End Class

		''' <summary>
		''' Indexed by the Attribute enum value, so entries must stay in the same order as that
		''' enum's members.
		''' </summary>
		Private Shared attributeNames() As String = { _
			"TM1.[AppointmentGUID]", _
			"TM1.[AppointmentStartTime]", _
			"TM1.[AppointmentDate]", _
			"T5.[UserFirstname]", _
			"T5.[UserLastName]", _
			"T5.[UserTitleGUID]", _
			"T4.[Title]", _
			"TM1.[LabelID]", _
			"T6.[Location]", _
			"T6.[LocationAddressLine1]", _
			"T6.[LocationAddressLine2]", _
			"T6.[PostcodeGUID]", _
			"T7.[Postcode]", _
			"T6.[LocationPhone]", _
			"T6.[LocationEmail]", _
			"T6.[LocationFax]", _
			"T7.[Suburb]" _
		}
		Public Overloads Shared Function GetAttributeName(attribute As Attribute) As String
			Return attributeNames(attribute)
		End Function

		Private orderString As String
		Private reverseOrderString As String
		Private scmdbuf As String
		Private m_WhereString As String

		Protected Sub	Cleanup()
			If dsDefault IsNot Nothing Then
				' dsDefault is disposed but not cleared, so a later init_reader still calls
				' Dispose. That call returns at once because the flag is already set.
				dsDefault.Dispose()
			End If
		End Sub

		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
			m_WhereString = ""
		End Sub

	End Class

End Namespace
