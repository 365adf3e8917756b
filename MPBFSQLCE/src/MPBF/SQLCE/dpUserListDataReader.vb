' Opens a forward-only reader over the Users table, optionally limited to enabled users and sorted
' by the Order list, and returns it to the caller. Open first calls init_reader, which closes any
' reader from an earlier Open, recomputes the ORDER BY text and creates a new DataStore; then it
' builds and runs the query. The reader returns UserID, IsAdmin, AccessLevelID, UserEnabled,
' UserLastName and UserFirstname at ordinals 0 to 5. Callers release the reader and its connection
' by closing this object.
Imports System.Security.Principal
Imports DeklaritLibrary
Imports DeklaritLibrarySqlServerCe
Namespace MPBF.SQLCE

Public Class dpUserListDataReader
  Implements System.IDisposable


#Region "Kill Class Members"
	
	Private filterCondition as String
	Private filterString as String
	Private filterStringCond as String 
	Private orderString as String
	Private reverseOrderString as String
	Private orderArray as System.Collections.ArrayList

#End Region
#Region "Declarations"

	Private scmdbuf as String

	Private sWhereString as String
#End Region

	private m_Disposed as Boolean = false

	Private dsDefault As Deklarit.Data.DataStore
#Region "Attributes"
	private connDefault as Deklarit.Data.ReadWriteConnection
	private cmUsersSelect3 as Deklarit.Data.ReadWriteCommand
	Private UsersSelect3 As System.Data.IDataReader

#End Region

#Region "Attribute Names"
	'Attribute name list
	Private Shared attributeNames As String() = New String () {"[UserID]", _
		"[IsAdmin]", "[AccessLevelID]"}

	''' <summary>
	''' Returns the attribute name for the specific enumration
	''' </summary>
	''' <param name="attribute">Attribute of the file</param>
	''' <returns><code>String</code></returns>
	Public Shared Function GetAttributeName (ByVal attribute As Attribute) As String
		' The enum value indexes attributeNames directly; a value outside 0 to 2 throws
		' IndexOutOfRangeException.
		Return attributeNames(attribute)
	End Function

#End Region

#Region "Inner classes and Enumerations"
	Public class OrderAttribute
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

	Public Enum Attribute 
		UserID = 0
		IsAdmin = 1
		AccessLevelID = 2

	End Enum
#End Region

#Region "Constructors"

	''' <summary>
	''' Order starts empty, so no ORDER BY is added until items are put in it.
	''' </summary>
	Public Sub New ()
	Init_order_Users ()

		Me.orderString = GetOrderString(Me.Order, True)
		Me.reverseOrderString = GetOrderString(Me.Order, False)
	End Sub

#End Region

#Region "Private Methods"
	''' <summary>
	''' An existing DataStore means a previous reader may still be open, so Dispose closes it first.
	''' The order strings are recomputed so that Order changes take effect, and m_Disposed is
	''' cleared again after Dispose set it.
	''' </summary>
	Private sub init_reader()
		If dsDefault IsNot Nothing Then Dispose()

		Initialize

		Me.orderString = GetOrderString(Me.Order, True)
		Me.reverseOrderString = GetOrderString(Me.Order, False)

		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = false
	End Sub
	Public Function Open(ByVal enabledUsersOnly As Boolean) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		scmdbuf = "SELECT [UserID], [IsAdmin], [AccessLevelID], [UserEnabled], [UserLastName]" _
			 &", [UserFirstname] FROM [Users]"


		sWhereString = ""

		' This is the only condition, so the branch without "and" runs, giving " WHERE
		' ([UserEnabled] = 1)".
		If enabledUsersOnly Then
			If ("".TrimEnd(" "c) <> sWhereString.TrimEnd(" "c)) Then
				sWhereString = sWhereString & " and ([UserEnabled] = 1)"
			Else
				sWhereString = sWhereString & " ([UserEnabled] = 1)"
			End If
		End If

		If ("".TrimEnd(" "c) <> sWhereString.TrimEnd(" "c)) Then
			scmdbuf = scmdbuf & " WHERE " & sWhereString

		End If

		If (Me.orderString.TrimEnd(" "c) <> "".TrimEnd(" "c)) Then
			scmdbuf = scmdbuf & Me.orderString

		End If

		cmUsersSelect3 = connDefault.GetNewCommand(scmdbuf)
		cmUsersSelect3.ErrorMask = cmUsersSelect3.ErrorMask Or Deklarit.Data.ErrorMask.Lock
		' CloseConnection makes closing the returned reader also close its connection.
		UsersSelect3 = cmUsersSelect3.ExecuteReader(CommandBehavior.CloseConnection)

		Return UsersSelect3
	End Function

	''' <summary>
	''' Repeated calls return at once. The nested Finally blocks make the connection close and
	''' Cleanup run even if closing the reader throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If (m_Disposed) Then
			Return
		End If

		m_Disposed = true
		Try
			If UsersSelect3 IsNot Nothing Then UsersSelect3.Close()
		Finally
			Try
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
				Cleanup ()
			End Try
		End Try
	End Sub
	Public Sub Close()
		Me.Dispose()
	End Sub
	''' <summary>
	''' Returns the attribute by which this adapter sorts.
	''' </summary>
	''' <value>
	''' Possible values:
	''' Attribute.UserID, Attribute.IsAdmin, Attribute.AccessLevelID
	''' </value>
	Public Property Order() As System.Collections.ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As System.Collections.ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' True keeps each item's direction and False inverts it. For example, UserID descending gives
	''' " ORDER BY  [UserID] DESC" for True; an empty list gives an empty string.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim strRet As String = ""
		Dim anAtt As OrderAttribute
		Dim s As String = ""

		If ListOrder.Count > 0 Then
			s = " ORDER BY "
		End If

		For Each anAtt In ListOrder
			If (anAtt.OrderAttributeAscending = AscendingOrder) Then
				strRet = strRet & s & " " & anAtt.OrderAttributeString

			Else
				strRet = strRet & s & " " & anAtt.OrderAttributeString & " DESC"
			End If
			s = ", "
		Next

		Return strRet
	End Function


#End Region

#Region "Class Private members"

	Private Sub Init_order_Users ()
		Order = New System.Collections.ArrayList
	End Sub

#End Region
	''' <summary>
	''' Disposes the DataStore after Dispose has closed the reader and the connection.
	''' </summary>
	Protected Sub Cleanup ()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets the disposed flag and the scratch query strings before Open builds new SQL.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = false

		scmdbuf = ""

		sWhereString = ""

	End Sub

End Class
End Namespace
