' Opens a reader over consultation rows joined to their appointments for a single client GUID,
' with an optional caller filter and sort order. Filter and Order must be set before Open, which
' calls init_reader to release any earlier store, reset the query state and rebuild the order
' strings, and then creates a new DataStore. Open then builds the SELECT, binds the client GUID
' and returns the executing reader. Close or Dispose closes that reader, the connection and the
' store, in that order.
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF.SqlCe
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQLCE
Public Class dpHonosDataReader
    Implements IDisposable

#Region "Protected fields declaration"
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
#End Region 'Protected fields declaration

#Region "Private fields declaration"
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmConsultationSelect3 As ReadWriteCommand
    Private ConsultationSelect3 As IDataReader
#End Region 'Private fields declaration

#Region "Constructor"
    Public Sub New()
        Init_order_Consultation()
        ' Order is still an empty list here, so both strings are "". init_reader rebuilds them on
        ' each Open, so Order changes made after construction take effect.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub 'New
#End Region 'Constructor

#Region "Initialize"
    Private Sub init_reader()
        ' When a store from an earlier Open exists, this closes that reader, connection and store
        ' first. If Dispose has already run, the flag makes this call do nothing.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        ' A new DataStore is created on every Open, and Cleanup disposes it again.
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub 'init_reader
#End Region 'Initialize

#Region "Open"
    Public Function Open(ByVal clientGUID As System.Guid) As IDataReader

        Me.init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        ' filterString goes in front of the client condition. An unset filter is Nothing, and
        ' String concatenation turns it into "", which leaves only the client condition.
        m_WhereString = " WHERE " + filterString + "  T2.[ClientGUID] = ?"
        scmdbuf = "SELECT T1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], T1.[CNumeric20], T1.[AppointmentGUID] FROM ([Consultation] T1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" + m_WhereString + " " + orderString + "  "

        cmConsultationSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so it is never added twice.
        If cmConsultationSelect3.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' The single positional "?" placeholder is bound at index 0.
        cmConsultationSelect3.SetParameter(0, clientGUID)

        ' The Or keeps the existing mask bits and adds DONT_REPORT.
        cmConsultationSelect3.ErrorMask = cmConsultationSelect3.ErrorMask Or ErrorMask.DONT_REPORT
        ' With CloseConnection, closing the returned reader also closes its connection.
        ConsultationSelect3 = cmConsultationSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsultationSelect3
    End Function 'Open
#End Region 'Open

#Region "Dispose"
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Close or Dispose calls do nothing. The nested Finally blocks
        ' still close the connection and run Cleanup when an earlier close throws.
        If Not m_Disposed Then
            m_Disposed = True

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
#End Region 'Dispose

#Region "Close"
    Public Sub Close()
        Dispose()
    End Sub
#End Region 'Close

#Region "Order Property"
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property
#End Region 'Order Property

#Region "GetOrderString"
    ''' <summary>
    ''' Passing AscendingOrder False inverts every direction. Example: [AppointmentDate asc,
    ''' CNumeric20 desc] gives " ORDER BY  T2.[AppointmentDate],  T1.[CNumeric20] DESC" for True and
    ''' " ORDER BY  T2.[AppointmentDate] DESC,  T1.[CNumeric20]" for False. An empty list gives "",
    ''' and a Nothing list throws.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orstr As String = ""
        Dim space As String = ""
        Dim orderItem As OrderAttribute

        If ListOrder.Count > 0 Then
            space = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                orstr = String.Concat(orstr, space, " ", orderItem.OrderAttributeString)
            Else
                orstr = String.Concat(orstr, space, " ", orderItem.OrderAttributeString, " DESC")
            End If
            ' Only the first item carries ORDER BY, and every later item is joined with a comma.
            space = ", "
        Next

        Return orstr
    End Function 'GetOrderString
#End Region 'GetOrderString

#Region "Filter Property"

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The filter string is derived once, when the property is set, and Open reads the
            ' stored result.
            filterString = AddFilterString(filterCondition)
        End Set
    End Property
#End Region 'Filter Property

#Region "OrderAttribute Class"
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' Looks up the column text by enum position. A value outside the enum throws
            ' IndexOutOfRangeException.
            Me.OrderAttributeString = dpHonosDataReader.attributeNames(Me.OrderAttributeName)
        End Sub 'New


        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpHonosDataReader.attributeNames(Me.OrderAttributeName)
        End Sub 'New
    End Class
#End Region 'OrderAttribute Class

#Region "Init_order_Consultation"
    Private Sub Init_order_Consultation()
        Order = New ArrayList
    End Sub 'Init_order_Consultation
#End Region 'Init_order_Consultation

#Region "GetAttributeName"
    ''' <summary>
    ''' Entries are indexed by the Attribute enum value, so their order must match the enum:
    ''' ClientGUID at 0, AppointmentDate at 1 and CNumeric20 at 2.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"T2.[ClientGUID]", "T2.[AppointmentDate]", "T1.[CNumeric20]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region 'GetAttributeName

#Region "Cleanup"
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region 'Cleanup

#Region "Initialize"
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub 'Initialize
#End Region 'Initialize

#Region "Enums"
    Public Enum Attribute As Integer
        ClientGUID = 0
        AppointmentDate = 1
        CNumeric20 = 2
    End Enum 'Attribute
#End Region 'Enums
End Class
End Namespace
