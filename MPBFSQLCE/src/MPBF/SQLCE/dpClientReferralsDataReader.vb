' Reads the referral rows of one client from a SQL Server Compact database, joined to the client's
' identifiers and, where one exists, the referrer's name. Open builds a parameterised SELECT. Any
' Filter text goes in front of the client condition, and the ORDER BY comes from the Order list.
' The returned reader closes its connection when it is closed. Dispose or Close releases the
' reader, the connection and the data store, and a later Open builds a new store.
Imports System.Data
Imports System.Data.SqlServerCe

Imports Deklarit.Data

Namespace MPBF.SQLCE
	Public Class dpClientReferralsDataReader
		Implements IDisposable

		Public Sub New()
			Init_order_Referral()
			' These are set here, and init_reader sets them again on each Open, so changes made to
			' Order after construction still take effect.
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub

		Private Sub init_reader()
			' A second Open on the same instance first releases the previous reader, connection
			' and store.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)

			dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub

		Public Function Open(ByVal clientGUID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			' filterString is set only through the Filter setter. If Filter was never set it is
			' Nothing, which concatenates as empty text and leaves just the ClientGUID condition.
			m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = ?"
			scmdbuf = "SELECT T1.[ReferralGUID], T1.[ClientGUID], T1.[ReferralDate], T1.[ReferralDurationNoOfVisits], T1.[EAPReferralQtyUsed], T1.[EAPReferralNumber], T1.[IsCurrentReferral], T1.[ReferrerGUID]" & _
							", T2.[FriendlyClientID], T2.[PreferredName], T3.[ReferrerLastName], T3.[ReferrerFirstName] FROM (([Referral] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID])" & _
							m_WhereString & " " & orderString & "  "
			cmReferralSelect3 = connDefault.GetNewCommand(scmdbuf, False)

			' The single positional parameter is added only when the command has none, so index 0
			' exists for SetParameter.
			If cmReferralSelect3.IDbCommand.Parameters.Count = 0 Then
				cmReferralSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If
			cmReferralSelect3.SetParameter(0, clientGUID)
			cmReferralSelect3.ErrorMask = cmReferralSelect3.ErrorMask Or CType(1, ErrorMask)
			' With CloseConnection, closing the returned reader also closes its connection.
			' Calling Dispose is still what releases the data store.
			ReferralSelect3 = cmReferralSelect3.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect3
		End Function

		Public Sub Dispose() Implements IDisposable.Dispose
			If Not m_Disposed Then
				' The flag is set first so that repeated calls do nothing. The nested Finally
				' blocks close the connection and run Cleanup even if closing the reader throws.
				m_Disposed = True
				Try
					If ReferralSelect3 IsNot Nothing Then ReferralSelect3.Close()
				Finally
					Try
						If connDefault IsNot Nothing Then connDefault.Close()
					Finally
						Cleanup()
					End Try
				End Try
			End If
		End Sub 'Dispose

		Public Sub Close()
			Dispose()
		End Sub

		''' <summary>
		''' Pairs a sortable column with its direction. The SQL column text is looked up in
		''' attributeNames using the enum value as the index.
		''' </summary>
		Public Class OrderAttribute
			Public OrderAttributeName As Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String

			Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
				Me.OrderAttributeName = attributeName
				Me.OrderAttributeAscending = ascending
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub

			Public Sub New(ByVal attributeName As Attribute)
				Me.OrderAttributeName = attributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub
		End Class

		Private orderArray As ArrayList

		Public Property Order() As ArrayList
			Get
				Return orderArray
			End Get
			Set(ByVal Value As ArrayList)
				orderArray = Value
			End Set
		End Property

		''' <summary>
		''' With the default list (ReferralDate, descending), passing True gives " ORDER BY
		''' T1.[ReferralDate] DESC" and passing False gives " ORDER BY  T1.[ReferralDate]". The
		''' False result reverses every direction. An empty list returns "".
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim orderItem As OrderAttribute
			Dim sOrderString As String = ""
			Dim s As String = ""
			If ListOrder.Count > 0 Then
				s = " ORDER BY "
			End If
			For Each orderItem In ListOrder
				If orderItem.OrderAttributeAscending = AscendingOrder Then
					' ORDER BY LastName, FirstName
					sOrderString = sOrderString & s & " " & orderItem.OrderAttributeString
				Else
					' ORDER BY LastName DESC, FirstName DESC
					sOrderString = sOrderString & s & " " & orderItem.OrderAttributeString & " DESC"
				End If
				' The first item is prefixed with ORDER BY, and each later item with a comma.
				s = ", "
			Next
			Return sOrderString
		End Function

		Private filterCondition As String
		Private filterString As String
		Private filterStringCond As String

		Public Property Filter() As String
			Get
				Return filterCondition
			End Get
			Set(ByVal Value As String)
				filterCondition = Value
				' The derived SQL fragment is computed only here, so Filter must be set before
				' Open.
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property

		Private orderString As String
		Private reverseOrderString As String

		Private Sub Init_order_Referral()
			Order = New ArrayList
			Order.Add(New OrderAttribute(Attribute.ReferralDate, False))
		End Sub

		Private scmdbuf As String
		Private m_WhereString As String
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		''' <summary>
		''' Each value is used as a position in attributeNames, so the enum order and the array
		''' order must stay in step. The referrer name columns have no entry and cannot be sorted
		''' on.
		''' </summary>
		Public Enum Attribute
			ReferralGUID
			ClientGUID
			ReferralDate
			ReferralDurationNoOfVisits
			EAPReferralQtyUsed
			EAPReferralNumber
			IsCurrentReferral
			ReferrerGUID
			FriendlyClientID
			PreferredName
		End Enum 'Attribute

		Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
			Return attributeNames(attributeValue)
		End Function 'GetAttributeName
		''' <summary>
		''' The entries are in the same order as the Attribute enum members.
		''' </summary>
		Private Shared attributeNames() As String = _
			{"T1.[ReferralGUID]", "T1.[ClientGUID]", "T1.[ReferralDate]", "T1.[ReferralDurationNoOfVisits]", _
			"T1.[EAPReferralQtyUsed]", "T1.[EAPReferralNumber]", "T1.[IsCurrentReferral]", "T1.[ReferrerGUID]", _
			"T2.[FriendlyClientID]", "T2.[PreferredName]"}

		Private cmReferralSelect3 As ReadWriteCommand
		Private ReferralSelect3 As IDataReader

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub
		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
			m_WhereString = ""
		End Sub 'Initialize
	End Class
End Namespace
