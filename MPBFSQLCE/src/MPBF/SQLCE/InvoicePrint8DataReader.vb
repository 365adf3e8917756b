' Opens a forward-only reader over the Appointments rows for one appointment GUID in a SQL Server
' Compact store, with the same optional filter and ORDER BY handling as the adapter. Open builds a
' fresh DataStore, connection and command each time, disposing the previous set first, and returns
' the live reader. The caller reads from it, then calls Close or Dispose, which close the reader
' and connection and dispose the store.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF

Namespace MPBF.SQLCE
Public Class InvoicePrint8DataReader
	Implements IDisposable

	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Public Class OrderAttribute
        Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
            ' The column name comes from attributeNames by the enum's ordinal.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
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
  End Property 'Order
  ''' <summary>
  ''' Same joining as in the adapter: " ORDER BY " before the first key, ", " before the rest, and
  ''' DESC on each key whose direction differs from AscendingOrder.
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim sOrderString As String = ""
    Dim sOrderbyString As String = ""
    If ListOrder.Count > 0 Then
      sOrderbyString = " ORDER BY "
    End If
    Dim orderAttr As OrderAttribute
    For Each orderAttr In ListOrder
      If orderAttr.OrderAttributeAscending = AscendingOrder Then
        sOrderString = sOrderString & sOrderbyString & " " & orderAttr.OrderAttributeString
      Else
        sOrderString = sOrderString & sOrderbyString & " " & orderAttr.OrderAttributeString & " DESC"
      End If
      sOrderbyString = ", "
    Next
    Return sOrderString
  End Function 'GetOrderString

	' Local variables
	Private scmdbuf As String
	Private m_WhereString As String

	' Connexion to the data store
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	
	' Commands
    Private cmAppointmentsSelect3 As ReadWriteCommand
	Private AppointmentsSelect3 As IDataReader
	
	'Local variable to check nested disposal
	Private m_Disposed As Boolean   
   
	Public Sub New()
		Init_order_Appointments()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub 'New

	' Open the cursor to retrieve a row
	Private Sub init_reader()
		' A reader opened earlier is closed and its store disposed before a new one is made.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Reset after the Dispose above set it, so the next Dispose closes this new reader.
		m_Disposed = False
	End Sub 'init_reader

	'  Open the cursor 
	Public Overloads Function Open(ByVal appointmentGUID As System.Guid) As IDataReader
		init_reader()
		' Initialize connexion to the database
		connDefault = dsDefault.GetReadWriteConnection() 

		' The connection is opened without a transaction argument; the filter text goes directly
		' ahead of the key test.
		m_WhereString = " WHERE " & filterString & " " & " [AppointmentGUID] = ?"
        scmdbuf = _
			"SELECT [AppointmentGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime]," & _
			" [AppointmentNotes] FROM [Appointments]" & _
			m_WhereString & " " & orderString & "  "

        cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        If (cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0) Then
                        cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAppointmentsSelect3.SetParameter(0, appointmentGUID)
     
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.DontReportNotFound
        ' CloseConnection makes closing the returned reader also close its connection.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
     

        ' The caller gets the same reader object that Dispose later closes, so it must be read
        ' before Close or Dispose.
        Return AppointmentsSelect3
    End Function 'Open

	'  Local dispose method

	Public Sub Dispose() Implements IDisposable.Dispose

		If Not Me.m_Disposed Then

			Me.m_Disposed = True

			' The nested Finally blocks make the connection close and the store cleanup run even
			' if closing the reader throws.
			Try
	 			' Close object under the Reader object

				If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()

			Finally

				Try

					' Close the connection

					If connDefault IsNot Nothing Then connDefault.Close()

				Finally

					' Cleanup the object

					Cleanup()

				End Try

			End Try

		End If

	End Sub 'Dispose

  ''' <summary>
  ''' Same as Dispose, so calling both is harmless.
  ''' </summary>
  Public Sub Close()
    Dispose()
  End Sub 'Close


  'Allow filter and order capabilities

  ' Condition
  Public Property Filter() As String
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property 'Filter

	' Set the default sort order
	Private Sub Init_order_Appointments()
		Order = New ArrayList()
		' Default order: ascending by AppointmentGUID; Open rebuilds the ORDER BY from Order each
		' time.
		Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
    End Sub 'Init_order_Appointments

	' Enumeration for attributes
	Public Enum Attribute
		AppointmentGUID
		AppointmentDate
		AppointmentStartTime
		AppointmentEndTime
		AppointmentNotes
	End Enum

    ' Array of attribute names
	Private Shared attributeNames() As String = { _
		 "[AppointmentGUID]", _
		 "[AppointmentDate]", _
		 "[AppointmentStartTime]", _
		 "[AppointmentEndTime]", _
		 "[AppointmentNotes]"}

	' Property to retrieve property names
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
	End Function

	'	 Cleanup
	Protected Sub Cleanup()
        ' Checked because Dispose can run before any Open.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub 'Cleanup

	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
		m_WhereString = ""
    End Sub 'Initialize


End Class 
End Namespace
