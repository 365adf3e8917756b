' Runs one parameterised SELECT of appointments for a given date, joined with item descriptions
' and client names, and hands the open data reader to the caller. Each Open rebuilds the data
' store, WHERE text and ORDER BY text, so Order and Filter must be set before Open to take effect.
' The Attribute enum and the attributeNames array run in parallel: each enum value indexes its SQL
' column text, which OrderAttribute and GetOrderString turn into sort clauses. Dispose closes the
' reader, then the connection, then the data store, and a later Open releases any earlier one
' first.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class dpAppointmentRemindersAllDataReader
    Implements IDisposable

    ''' <summary>
    ''' Entries follow the Attribute enum order exactly, since the enum's integer value is used as
    ''' the index; ItemDescription comes from the T2 (Items) alias, every other entry from TM1.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]", "TM1.[AppointmentCreated]", "TM1.[AppointmentCreatedBy]", "TM1.[ReminderSent]", "TM1.[ClientHasArrived]", "TM1.[AppointmentNotes]", "TM1.[AppointmentConfirmationLetter]", "TM1.[AppointmentStartTime]", "TM1.[AppointmentDate]", "TM1.[AppointmentEndTime]", "TM1.[PractitionerID]", "TM1.[RecurrenceInfo]", "TM1.[ReminderInfo]", "TM1.[AppointmentConfirmationLetterDate]", "TM1.[AppointmentConfirmationLetterSent]", "TM1.[AllDay]", "TM1.[StatusID]", "TM1.[LabelID]", "TM1.[TypeID]", "TM1.[AppointmentCancelled]", "TM1.[AppointmentItemGUID]", "T2.[ItemDescription]", "TM1.[AppointmentTypeID]", "TM1.[AppointmentReferralGUID]"}
    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String

    Dim orderArray As ArrayList
    Dim orderString As String
    Dim reverseOrderString As String

    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim m_Disposed As Boolean

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmAppointmentsSelect3 As ReadWriteCommand
    Dim AppointmentsSelect3 As System.Data.IDataReader

    ''' <summary>
    ''' One sort key: the column text is resolved from attributeNames when the object is built, and
    ''' the ascending flag is read later by GetOrderString.
    ''' </summary>
    Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Order starts empty, so both order strings are empty here; init_reader recomputes them on
    ''' each Open.
    ''' </summary>
    Sub New()
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' Reopening releases the previous reader, connection and data store before new ones are
        ' made.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub

    Public Function Open(ByVal appointmentDate As DateTime) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' When Filter was never set, filterString is Nothing and concatenates as empty. Whatever
        ' Filter produced is placed ahead of the date condition.
        m_WhereString = " WHERE " & filterString & "   TM1.[AppointmentDate] = @AppointmentDate"
        ' The INNER JOIN to Client drops appointments with no matching client row, while the LEFT
        ' JOIN to Items keeps appointments without an item and returns a null ItemDescription.
        ' LastName and FirstName are returned but have no Attribute entry.
        scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentCreated], TM1.[AppointmentCreatedBy], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentNotes], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentStartTime], TM1.[AppointmentDate], TM1.[AppointmentEndTime], TM1.[PractitionerID], TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[StatusID], TM1.[LabelID], TM1.[TypeID], TM1.[AppointmentCancelled], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], TM1.[AppointmentTypeID], TM1.[AppointmentReferralGUID], T3.[LastName], T3.[FirstName] FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
        cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so index 0 used below is always
        ' @AppointmentDate.
        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentDate", System.Data.DbType.Date))
        End If
        cmAppointmentsSelect3.SetParameterDateObject(0, appointmentDate)
        ' ORs the AcceptNoRows flag into the existing mask, keeping any flags already set.
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.AcceptNoRows
        ' With CloseConnection, closing the returned reader also closes its connection.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Open = AppointmentsSelect3
    End Function

    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks make sure the connection close and Cleanup still run if
            ' closing the reader throws.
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

    Public Enum Attribute
        AppointmentGUID
        ClientGUID
        AppointmentCreated
        AppointmentCreatedBy
        ReminderSent
        ClientHasArrived
        AppointmentNotes
        AppointmentConfirmationLetter
        AppointmentStartTime
        AppointmentDate
        AppointmentEndTime
        PractitionerID
        RecurrenceInfo
        ReminderInfo
        AppointmentConfirmationLetterDate
        AppointmentConfirmationLetterSent
        AllDay
        StatusID
        LabelID
        TypeID
        AppointmentCancelled
        AppointmentItemGUID
        ItemDescription
        AppointmentTypeID
        AppointmentReferralGUID
    End Enum

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' Each key gets DESC whenever its own direction differs from AscendingOrder, so False reverses
    ''' every key. Example: ClientGUID ascending plus AppointmentDate descending gives " ORDER BY
    ''' TM1.[ClientGUID],  TM1.[AppointmentDate] DESC" for True and " ORDER BY  TM1.[ClientGUID]
    ''' DESC,  TM1.[AppointmentDate]" for False. An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ListOrderString As String
        Dim comma As String
        Dim sOrd As OrderAttribute

        ListOrderString = ""
        comma = ""
        If ListOrder.Count > 0 Then
            comma = " ORDER BY "
        End If
        ' Each item is converted to OrderAttribute, so any other element type in the list throws
        ' InvalidCastException.
        For Each sOrd In ListOrder
            If sOrd.OrderAttributeAscending = AscendingOrder Then
                ListOrderString &= comma & " " & sOrd.OrderAttributeString
            Else
                ListOrderString &= comma & " " & sOrd.OrderAttributeString & " DESC"
            End If
            comma = ", "
        Next

        Return ListOrderString
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            filterCondition = value
            ' The helper's result is cached so Open can splice it into the WHERE clause without
            ' reprocessing.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Appointments()
        Order = New ArrayList
    End Sub


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function
    ''' <summary>
    ''' The data store is disposed only after the reader and connection are closed in Dispose.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears state left by an earlier Open so the SQL text is rebuilt from scratch.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub


End Class
End Namespace
