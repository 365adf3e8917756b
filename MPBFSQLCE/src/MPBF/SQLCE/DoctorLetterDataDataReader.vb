' Runs one parameterised SQL CE query that returns, for a single appointment, its date and time
' together with practitioner, location, postcode and title details, as a forward-only IDataReader.
' Callers may set Filter and Order before calling Open, and both are turned into SQL text only
' when Open runs, through init_reader and GetOrderString. Each Open builds a new DataStore and
' connection. The reader is opened with CommandBehavior.CloseConnection, so the caller must call
' Close or Dispose after reading to release the reader, the connection and the store. The
' OrderAttribute class and the Attribute enum map sort choices to column expressions through the
' shared attributeNames array.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe

Imports System
Imports Deklarit.Data
Imports System.Resources

Namespace MPBF.SQLCE

Public Class DoctorLetterDataDataReader
    Implements IDisposable

    ''' <summary>
    ''' filterCondition keeps the raw Filter text, and filterString keeps the form returned by
    ''' QueryHelper.AddFilterString, which Open splices directly in front of the appointment
    ''' condition.
    ''' </summary>
    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    Dim orderString As String
    ''' <summary>
    ''' Every direction in Order is flipped here, but Open only puts orderString into the query.
    ''' </summary>
    Dim reverseOrderString As String
    Dim orderArray As ArrayList
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' Makes repeated Close or Dispose calls release resources only once; init_reader sets it back
    ''' to False for the next Open.
    ''' </summary>
    Dim m_Disposed As Boolean

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
	Dim cmAppointmentsSelect3 As ReadWriteCommand
    Dim AppointmentsSelect3 As IDataReader

    Public Sub New()
        MyBase.New()
        ' The default sort is AppointmentGUID ascending, so the query has an ORDER BY unless Order
        ' is replaced by an empty list.
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' Releases the reader, connection and store from an earlier Open, but only while
        ' m_Disposed is still False.
        If dsDefault IsNot Nothing Then Dispose()
        Call Initialize()
        ' The Order setter does not rebuild these strings, so a change to Order after construction
        ' takes effect here, at the next Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    'Opens the DataReader 
    Public Function Open(appointmentGUID As Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' filterString comes straight before the fixed condition, so it has to be empty or end in
        ' something that joins it to that condition. If Filter was never set it is Nothing, which
        ' VB string concatenation treats as empty.
        m_WhereString = " WHERE " & filterString & "  T1.[AppointmentGUID] = ?"


        ' The INNER joins to Client, to the practitioner in T5 and to Locations through LabelID
        ' drop the appointment if any of them has no match, so no row is returned. The LEFT joins
        ' to T3, T4 and T7 yield nulls instead. Title comes from T4, reached through T3 (the
        ' ClientLastUpdatedBy user), while PractitionerTitleGUID comes from T5.
        scmdbuf = _
            "SELECT T1.[AppointmentGUID], T1.[AppointmentStartTime], T1.[AppointmentDate], T5.[UserFirstname] AS PractitionerFirstName, T5.[UserLastName] AS PractitionerLastName, T5.[UserTitleGUID] AS PractitionerTitleGUID, T4.[Title], T1.[LabelID] AS LabelID, T6.[Location], T6.[LocationAddressLine1], T6.[LocationAddressLine2], T6.[PostcodeGUID], T7.[Postcode], T6.[LocationPhone], T6.[LocationEmail], T6.[LocationFax], T7.[Suburb] AS LocationSuburb, T1.[ClientGUID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T3.[UserTitleGUID] AS UserTitleGUID, T1.[PractitionerID] AS PractitionerID " & _
                "FROM (((((([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & _
                " LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy])" & _
                " LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID])" & _
                " INNER JOIN [Users] T5 ON T5.[UserID] = T1.[PractitionerID])" & _
                " INNER JOIN [Locations] T6 ON T6.[LocationID] = T1.[LabelID])" & _
                " LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID])" & _
                m_WhereString & " " & orderString & "  "

        cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)

        ' The single parameter is added only when the command has none, so a command that already
        ' carries it does not get a second one. SetParameter(0, ...) then supplies the value for
        ' the one "?" placeholder.
        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAppointmentsSelect3.SetParameter(0, appointmentGUID)
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoMatchingRows
        ' Closing the returned reader also closes the connection, but the DataStore is released
        ' only through Dispose and Cleanup.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return AppointmentsSelect3
    End Function

    'Clean up as a IDisposable object
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Try/Finally blocks run every release step even if an earlier one throws.
            ' A failing reader Close still closes the connection, and the store is still disposed.
            Try
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()

            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Call Cleanup()
                End Try
            End Try
        End If
    End Sub

    'Closes a DataReader 
    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
        Get
            Return orderArray
        End Get
    End Property

    ''' <summary>
    ''' Example: a list holding [AppointmentGUID ascending, AppointmentDate descending] with
    ''' AscendingOrder True gives " ORDER BY  T1.[AppointmentGUID], T1.[AppointmentDate] DESC". With
    ''' False, the DESC moves to the first column. An empty list returns "".
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim myString As String = ""
        Dim delimeter As String = ""
        If ListOrder.Count > 0 Then
            delimeter = " ORDER BY "
        End If
        Dim orderAttribute As OrderAttribute
        ' Each element is cast to OrderAttribute, so any other kind of object in Order fails at
        ' run time.
        For Each orderAttribute In ListOrder
            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                myString &= delimeter & " " & orderAttribute.OrderAttributeString
            Else
                myString &= delimeter & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            delimeter = ", "
        Next
        Return myString
    End Function

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(orderAttributeName As Attribute, orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is taken from attributeNames by enum value, so a value outside 0 to
            ' 16 throws IndexOutOfRangeException.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    ''' <summary>
    ''' Each member's value is its index in attributeNames, so adding or reordering members requires
    ''' the same change to the array.
    ''' </summary>
    Public Enum Attribute
        AppointmentGUID = 0
        AppointmentStartTime = 1
        AppointmentDate = 2
        PractitionerFirstName = 3
        PractitionerLastName = 4
        PractitionerTitleGUID = 5
        Title = 6
        LabelID = 7
        Location = 8
        LocationAddressLine1 = 9
        LocationAddressLine2 = 10
        PostcodeGUID = 11
        Postcode = 12
        LocationPhone = 13
        LocationEmail = 14
        LocationFax = 15
        LocationSuburb = 16
    End Enum

    ''' <summary>
    ''' Holds 17 entries, one per Attribute member, with aliases matching the SELECT in Open, such
    ''' as T5 for the practitioner and T7 for the postcode.
    ''' </summary>
    Private Shared attributeNames As String() = { _
        "T1.[AppointmentGUID]", _
        "T1.[AppointmentStartTime]", _
        "T1.[AppointmentDate]", _
        "T5.[UserFirstname]", _
        "T5.[UserLastName]", _
        "T5.[UserTitleGUID]", _
        "T4.[Title]", _
        "T1.[LabelID]", _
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

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Appointments()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
    End Sub

    Public Shared Function GetAttributeName(attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()

        ' Disposes only the store; the reader and connection are closed in Dispose.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False

        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class
End Namespace
