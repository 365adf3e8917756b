' Opens a forward-only reader over provider details joined to their health fund for one location
' and user, sorted by an adjustable list of ordering attributes. The constructor sets the default
' sort of ascending LocationID. Open disposes any earlier data store, creates a new one and
' rebuilds the ORDER BY text. It then builds the SELECT from the Filter text plus the two fixed
' parameter conditions and returns the live reader. Dispose closes the reader, then the
' connection, then the data store, and a flag makes repeat calls do nothing.
Option Strict Off
Option Explicit On 

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports vellaLix.DL.SQLCE
Imports MpLic.Lic
Imports System
Imports System.Security.Cryptography


Namespace MPBF.SQLCE
Public Class InvoicePrint4DataReader : Implements IDisposable


	''' <summary>
	''' Each member's numeric value indexes attributeNames, so the two must stay in the same order.
	''' </summary>
	Public Enum Attribute
	  LocationID
	  UserID
	  ProviderDetailsGUID
	  HealthFundGUID
	  ProviderNumber
	  HealthFund
	End Enum

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' Turns the enum value into the qualified column text that GetOrderString writes into
			' the ORDER BY clause.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.new(orderAttributeName,true)
		End Sub
	End Class

#Region "Fields"
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String

	Private orderString As String ' for executing query
	Private reverseOrderString As String ' for fetching previous record
	Private orderArray As ArrayList ' actual array of attributes
	Private scmdbuf As String

	Private m_WhereString As String

	Private m_Disposed As Boolean


	' DataStore
		Private dsDefault			As DataStore
	' Data Connections
		Private connDefault			As ReadWriteConnection
	' Commands & DataReaders
		Private cmProviderDetailsSelect3			As ReadWriteCommand
		Private ProviderDetailsSelect3			As System.Data.IDataReader
#End Region

	Private Shared attributeNames As String()=New String (){ _
		"T1.[LocationID]", _
		"T1.[UserID]", _
		"T1.[ProviderDetailsGUID]", _
		"T1.[HealthFundGUID]", _
		"T1.[ProviderNumber]", _
		"T2.[HealthFund]"}

	''' <summary>
	''' An attribute whose ascending flag differs from AscendingOrder gets DESC, so passing False
	''' reverses every direction. For example, the default list gives " ORDER BY  T1.[LocationID]"
	''' for True and the same text with " DESC" for False; an empty list gives no clause.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal  AscendingOrder As Boolean) As String

		Dim Desc As String = ""
		Dim strAnd As String = ""
		If (ListOrder.Count > 0) Then
			strAnd = " ORDER BY "
		End If
		Dim nextOrderAttribute As OrderAttribute
		For Each nextOrderAttribute In ListOrder
			If (nextOrderAttribute.OrderAttributeAscending = AscendingOrder) Then
				Desc = Desc & _
					strAnd & " " & _
					nextOrderAttribute.OrderAttributeString
			Else
				Desc = Desc & _
					strAnd & " " & _
					nextOrderAttribute.OrderAttributeString & _
					" DESC"
			End If
			' Only the first attribute is prefixed with ORDER BY; each later one is prefixed with
			' a comma.
			strAnd = ", "
		Next

		Return (Desc)
	End Function

#Region "Constructors"

	Public Sub New()
	Init_order_Providerdetails()
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
	End Sub

#End Region

#Region "Unique Methods"
	Private Sub init_reader()
		' Reopening releases the previous reader, connection and data store first; Initialize then
		' clears the disposed flag so the next Dispose runs again.
		If dsDefault IsNot Nothing Then Dispose()
		Call Initialize()

		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
		dsDefault			= new DataStore (new SqlCeHandler (), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed	= false
	End Sub

	Public Function Open(ByVal locationID as  integer, ByVal userID as  integer) As System.Data.IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

	 ' The text built from Filter goes ahead of the fixed conditions; the two ? markers are bound
	 ' by position, LocationID first, then UserID.
	 m_WhereString = " WHERE " & filterString & "  (T1.[LocationID] = ?) AND (T1.[UserID] = ?)"

		scmdbuf  = "SELECT T1.[LocationID], T1.[UserID], T1.[ProviderDetailsGUID], T1.[HealthFundGUID], T1.[ProviderNumber], T2.[HealthFund] FROM ([ProviderDetails] T1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = T1.[HealthFundGUID])" & m_WhereString  & " " & orderString & "  " 
		cmProviderDetailsSelect3		= connDefault.GetNewCommand(scmdbuf, false)
		' Parameters are added only when the command has none, so indexes 0 and 1 below always
		' match the marker order.
		If (cmProviderDetailsSelect3.IDbCommand.Parameters.Count = 0) Then

					cmProviderDetailsSelect3.IDbCommand.Parameters.Add(new SqlCeParameter ("LocationID", SqlDbType.Int))
					cmProviderDetailsSelect3.IDbCommand.Parameters.Add(new SqlCeParameter ("UserID", SqlDbType.Int))
		End If
					cmProviderDetailsSelect3.SetParameter(0, locationID)
					cmProviderDetailsSelect3.SetParameter(1, userID)

		cmProviderDetailsSelect3.ErrorMask = CType(cmProviderDetailsSelect3.ErrorMask Or ErrorMask.UniqueKeyViolated, ErrorMask)

		' With CloseConnection, closing this reader also closes its connection, but the caller
		' must still call Close or Dispose to release the data store.
		ProviderDetailsSelect3		= cmProviderDetailsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

		Return ProviderDetailsSelect3
	End Function


	Public Sub Dispose() Implements IDisposable.Dispose
		' The flag is set before any closing starts, so a failure partway through is not retried
		' by a second Dispose.
		If Not (Me.m_Disposed) Then
			Me.m_Disposed = True
			Try
						If ProviderDetailsSelect3 IsNot Nothing Then ProviderDetailsSelect3.Close()
		Finally
			Try
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
				' we need to do this last (or later rather) in case closing the Reader requires the connection to execute that
				Call Me.Cleanup()
			End Try
		End Try
		End If
	End Sub

	Public Sub Close()
		Dispose()
	End Sub
#End Region

#Region "Overriden Propeties & Methods"


		''' <summary>
		''' Gets or sets the order attribute
		''' </summary>
		Public Property Order() As ArrayList
			Get 
				Return Me.orderArray
			End Get
			Set(ByVal Value As ArrayList)
				Me.orderArray = Value
			End Set
		End Property


		'''<summary>
		'''Gets or sets the selection filter.
		''' You only put the condition and the filter string is generated automatically
		'''</summary>
	Public Property Filter() As String
		Get 
			Return Me.filterCondition
		End Get
		Set(Value as String)
			Me.filterCondition  = Value
			' Only the raw condition is kept for the getter; the derived filterString is what Open
			' puts into the WHERE clause.
			Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
		End Set
	End Property

  Private Sub Init_order_Providerdetails()
	Me.Order = New ArrayList()
	' Default sort: LocationID ascending.
	Me.Order.Add(New OrderAttribute(Attribute.LocationID, true))
  End Sub

  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    Return (attributeNames(CInt(attribute)))
  End Function

	Protected Sub Cleanup()
				  If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		m_Disposed	= false
		scmdbuf = ""

		m_WhereString = ""

	End Sub

#End Region

End Class
End Namespace
