' Opens a forward-only reader over the Users rows for one UserID, using the same filter and
' ordering rules as the adapter but returning the live IDataReader instead of copying rows into a
' data set. Open calls init_reader, which disposes any earlier state, recomputes the ORDER BY
' strings from Order and creates a fresh data store. Open then builds and runs the SELECT. Filter
' and Order must be set before Open to take effect. Close or Dispose then closes the reader, the
' connection and the data store in that order.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlServerCe

Imports System.Configuration
Imports System.Resources
Imports Deklarit.Data

Namespace MPBF.SQLCE

Public Class dpUserPasswordDataReader
Implements IDisposable

	
	Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
	
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' Guards Dispose against running twice. init_reader clears it, so the object can be reused for
	''' another Open.
	''' </summary>
	Private m_Disposed As Boolean
	

	
	''' <summary>
	''' Stays Nothing until the first Open; init_reader replaces it on every Open.
	''' </summary>
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection

	Private cmUsersSelect3 As ReadWriteCommand
	Private UsersSelect3 As IDataReader
	
	Public Sub New()
		Init_order_Users
		orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
	
	
	Private Sub init_reader
		' A second Open first releases the previous reader, connection and data store.
		If dsDefault IsNot Nothing Then Dispose()

		Initialize()
		orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
		dsDefault = new DataStore(new SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		
		m_Disposed = False
		
	End Sub
	
	Public Function Open(userID AS Integer) As IDataReader
	
		Me.init_reader

		' Unlike the adapter, no transaction is passed here.
		connDefault = dsDefault.GetReadWriteConnection()
		m_WhereString = " WHERE " & filterString & "  [UserID] = ?"
		
		' With no Filter set, filterString is Nothing and joins as "", leaving only the UserID
		' test.
		scmdbuf = "SELECT [UserID], [UserPassword], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [MustChangePasswordAtLogin], [AccessLevelID], [IsAdmin], [UserLastName], [UserFirstname] FROM [Users]" & m_WhereString & " " & orderString & "  " 
		cmUsersSelect3 = connDefault.GetNewCommand(scmdbuf, False)

		If cmUsersSelect3.IDbCommand.Parameters.Count = 0 Then
			cmUsersSelect3.IDbCommand.Parameters.Add( New SqlCeParameter("UserID", SqlDbType.Int) )
		End If
		cmUsersSelect3.SetParameter(0, userID)

		cmUsersSelect3.ErrorMask = cmUsersSelect3.ErrorMask Or ErrorMask.NoValueChecks
		' CloseConnection makes closing the returned reader also close its connection.
		UsersSelect3 = cmUsersSelect3.ExecuteReader(CommandBehavior.CloseConnection)
		Return UsersSelect3
	End function
	
	''' <summary>
	''' Nested Finally blocks make the connection close and Cleanup run even if an earlier close
	''' throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			m_Disposed = True
			Try
				If UsersSelect3 IsNot Nothing Then UsersSelect3.Close()
			finally
				try
					If connDefault IsNot Nothing Then connDefault.Close()
				finally
					Cleanup()
				end try
			end try
		End If
	End Sub

	Public Sub Close()
		Dispose()
	End Sub

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(value As ArrayList)
			orderArray = value
		End Set
	End Property
	
	''' <summary>
	''' Same ORDER BY builder as the adapter's. Entries whose flag differs from AscendingOrder get
	''' DESC.
	''' </summary>
	Public Shared Function GetOrderString(ListOrder AS ArrayList, AscendingOrder AS Boolean) As String
        Dim orderAttribute As OrderAttribute
        Dim orderString As String = ""
        Dim currentSeparator As String = ""
        If ListOrder.Count > 0 Then
            currentSeparator = " ORDER BY "
        End If
        For Each orderAttribute In ListOrder
            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & currentSeparator & " " & orderAttribute.OrderAttributeString
            Else
                orderString = orderString & currentSeparator & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            currentSeparator = ", "
        Next
        GetOrderString = orderString
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(value As String)
            filterCondition = value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
	
	Private Sub Init_order_Users
		Order = New ArrayList()
		Order.Add(New OrderAttribute(Attribute.UserID, True))
	End Sub
	
	''' <summary>
	''' Indexed by the Attribute enum value, so the entries must stay in the enum's order.
	''' </summary>
	Private Shared AttributeNames As String() = {"[UserID]", "[UserPassword]", "[DefaultA4Printer]", "[DefaultLabelPrinter]", "[UserEmailAddress]", "[MustChangePasswordAtLogin]", "[AccessLevelID]", "[IsAdmin]"}
    
    Public Shared Function GetAttributeName(attribute AS Attribute) As String
        GetAttributeName = AttributeNames(attribute)
    End Function
	

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(orderAttributeName As Attribute, orderAttributeAscending AS Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = dpUserPasswordDataReader.AttributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpUserPasswordDataReader.AttributeNames(Me.OrderAttributeName)
        End Sub
    End Class
	
	Public Enum Attribute
		UserID
		UserPassword
		DefaultA4Printer
		DefaultLabelPrinter
		UserEmailAddress
		MustChangePasswordAtLogin
        AccessLevelID
		IsAdmin
    End Enum
	
	''' <summary>
	''' Checks for Nothing because Dispose can run before any Open has created the data store.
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
