' Runs a parameterized SQL Server Compact query for one practitioner's appointments on one date,
' joined to client names, and hands back a forward-only IDataReader. The constructor sets a
' default order by practitioner. Order and Filter may be changed before Open, which rebuilds the
' ORDER BY text, creates a new DataStore and connection, and executes the command. Dispose
' releases the reader, then the connection, then the store, and Open calls it itself when a store
' already exists, so reopening releases the previous reader.
Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Domain
Imports Deklarit.MPLicense
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class dpAppointmentsByPractitionerDateDataReader
        Implements IDisposable

    Private filterCondition As String
    Private filterString, filterStringCond As String

#Region " Generated SELECTs "
    ''' <summary>
    ''' Indexed by Attribute value, so positions must match the enum order; for example
    ''' Attribute.PractitionerID is 3 and maps to "T1.[PractitionerID]".
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"T1.[AppointmentGUID]", _
                                                              "T1.[ClientGUID]", _
                                                               "T1.[AppointmentStartTime]", _
                                                               "T1.[PractitionerID]", _
                                                               "T1.[AppointmentDate]", _
                                                               "T2.[FriendlyClientID]", _
                                                               "T2.[PreferredName]"}
#End Region


    ''' <summary>
    ''' Resolves the SQL column text once, at construction, so GetOrderString only has to
    ''' concatenate stored strings.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = dpAppointmentsByPractitionerDateDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpAppointmentsByPractitionerDateDataReader.attributeNames(Me.OrderAttributeName)
        End Sub
    End Class


#Region "Enums"
    ''' <summary>
    ''' Values run from 0 upward by one and index attributeNames directly; LastName and FirstName
    ''' are selected by Open but have no entry here.
    ''' </summary>
    Public Enum Attribute As Integer
        AppointmentGUID = 0
        ClientGUID
        AppointmentStartTime
        PractitionerID
        AppointmentDate
        FriendlyClientID
        PreferredName
    End Enum
#End Region

#Region "Data members"
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
#End Region

#Region "DataStore declarations"

#Region "Data reader declarations"

    Private cmAppointmentsSelect3 As ReadWriteCommand
    Private AppointmentsSelect3 As IDataReader
#End Region

#End Region

#Region "Order and Filter"
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Public Sub New()
        MyBase.New
        Init_order_Appointments()
        ' reverseOrderString flips every attribute's direction, so the two strings are always
        ' exact opposites.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#Region "Init reader"
    Private Sub init_reader()
        ' Dispose is a no-op when m_Disposed is already true, so an earlier Close does not cause a
        ' second release.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Recomputed here so changes made to Order after construction take effect on the next
        ' Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
#End Region

    Public Function Open(ByVal practitionerID As Integer, ByVal appointmentDate As Date) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        ' filterString comes from the Filter setter; if Filter was never set it is Nothing and
        ' concatenates as an empty string. The two ? placeholders are positional.
        m_WhereString = " WHERE " & filterString & " " & " (T1.[PractitionerID] = ?) AND (T1.[AppointmentDate] = ?)"

        scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentStartTime], T1.[PractitionerID], T1.[AppointmentDate], T2.[FriendlyClientID], T2.[PreferredName], T2.[LastName], T2.[FirstName] FROM ([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "


        cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)

        ' Parameters are added only when the command has none, and their order must match the
        ' placeholders: index 0 is the practitioner, index 1 is the date.
        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentDate", SqlDbType.DateTime))
        End If

        cmAppointmentsSelect3.SetParameter(0, practitionerID)
        cmAppointmentsSelect3.SetParameterDateObject(1, appointmentDate)

        ' Or keeps any flags already on the mask and adds EmptySet.
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.EmptySet
        ' CloseConnection makes closing the returned reader also close connDefault, so the caller
        ' can release everything through the reader alone.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Return AppointmentsSelect3
    End Function

    ''' <summary>
    ''' m_Disposed is set first so repeated calls do nothing. The nested Finally blocks ensure the
    ''' connection and the store are still released if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: PractitionerID ascending plus AppointmentDate descending, with AscendingOrder True,
    ''' gives " ORDER BY  T1.[PractitionerID],  T1.[AppointmentDate] DESC". With False the DESC
    ''' moves to PractitionerID. An empty list returns "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As OrderAttribute
        Dim retorder As String = ""
        Dim iord As String = ""

        If ListOrder.Count > 0 Then
            iord = " ORDER BY "
        End If
        For Each oa In ListOrder
            If oa.OrderAttributeAscending = AscendingOrder Then
                retorder += iord & " " & oa.OrderAttributeString
            Else   'reverse the order.
                retorder += iord & " " & oa.OrderAttributeString & " DESC"
            End If
            iord = ", "
        Next

        Return retorder
    End Function

    ''' <summary>
    ''' Only the derived filterString reaches the query; filterCondition is kept so the getter
    ''' returns what was set.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Default ordering is a single ascending sort on PractitionerID.
    ''' </summary>
    Private Sub Init_order_Appointments()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.PractitionerID, True))
    End Sub

    ''' <summary>
    ''' Same enum-to-column lookup that OrderAttribute uses.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        '-- Free all resources of the generated data store.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the per-query text before each Open, so no WHERE or SQL text from an earlier query is
    ''' reused.
    ''' </summary>
    Private Sub Initialize()
        '-- Initialize this DataReader.
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
#End Region
End Class

End Namespace
