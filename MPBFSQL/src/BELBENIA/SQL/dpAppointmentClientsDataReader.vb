' Streams Appointments rows (AppointmentGUID and ClientGUID) for one appointment Guid through a
' live IDataReader instead of filling a DataSet. Open disposes any earlier DataStore, builds a
' fresh one, applies Filter and Order to the SELECT, and returns a reader that closes its
' connection when it is closed. The caller must call Close or Dispose, which closes the reader and
' connection and then releases the DataStore.
Imports System
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports vellaLix.BELBENIA
Namespace MPBF.SQL
Public Class dpAppointmentClientsDataReader
	Implements IDisposable

	''' <summary>
	''' The column expression comes from attributeNames by enum value, so Attribute order must match
	''' that array.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub 'New

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub 'New
	End Class 'OrderAttribute
#Region "Member Variables"
	Dim filterCondition As String
	Dim filterString As String
	Dim filterStringCond As String
	Dim orderString As String
	Dim reverseOrderString As String
	Dim orderArray As ArrayList
	Dim scmdbuf As String
	Dim m_WhereString As String
	Dim m_Disposed As Boolean
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmAppointmentsSelect3 As ReadWriteCommand
    Dim AppointmentsSelect3 As IDataReader
#End Region
    Private Shared attributeNames() As String = {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]"}
    Public Sub New()
        Init_order_Appointments()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub
#Region "Methods"
    Private Sub init_reader()
        ' Releases the resources of a previous Open before building a new DataStore, so one
        ' instance can be opened again.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open(ByVal appointmentGUID As Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' The filter text goes before the AppointmentGUID test, as in the adapter's queries.
        m_WhereString = " WHERE " + Me.filterString + "  TM1.[AppointmentGUID] = @AppointmentGUID"
        scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID] FROM [Appointments] TM1" + m_WhereString + " " + orderString + "  "
        cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)


        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If
        cmAppointmentsSelect3.SetParameter(0, appointmentGUID)

        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.NotFound
        ' CloseConnection makes closing the returned reader also close its connection.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Open = AppointmentsSelect3

    End Function

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeat calls do nothing until init_reader clears it on the next Open.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks still close the connection and dispose the DataStore if
            ' closing the reader throws.
            Try
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    If dsDefault IsNot Nothing Then Cleanup()
                End Try
            End Try
        End If
    End Sub
    Public Sub Close()

        Dispose()
    End Sub
#End Region
    ''' <summary>
    ''' Same rule as in the adapter: passing False inverts every key's direction, and an empty Order
    ''' gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim SingleOrder As OrderAttribute
        Dim OrderString As String = ""
        Dim sOrderSeparator As String = ""


        If (ListOrder.Count > 0) Then
            sOrderSeparator = " ORDER BY "
        End If
        For Each SingleOrder In ListOrder
            If SingleOrder.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString + sOrderSeparator + " " + SingleOrder.OrderAttributeString
            Else
                OrderString = OrderString + sOrderSeparator + " " + SingleOrder.OrderAttributeString + " DESC"
            End If
            sOrderSeparator = ", "
        Next
        Return OrderString
    End Function
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            ' The converted text is what Open places into the WHERE clause; the getter returns the
            ' raw condition.
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
    Private Sub Init_order_Appointments()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Clears only the query buffers and the disposed flag; the filter and order settings are kept
    ''' between opens.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

    Public Enum Attribute
        AppointmentGUID
        ClientGUID
    End Enum
End Class
End Namespace
