' Runs a SQL Server Compact query for the appointments on one date, joined to the item description
' and the client's name, and returns a live IDataReader. Callers may set Filter and Order before
' calling Open. Open resets its state, creates a new DataStore and connection, and builds the
' SELECT with the filter text placed just ahead of the date condition and the ORDER BY taken from
' Order. It then binds the date and executes the query. The reader, connection and store stay in
' fields and are released together by Dispose or Close, and a later Open disposes the earlier ones
' first.
Imports Deklarit.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
    Public Class dpAppointmentRemindersAllDataReader
        Implements System.IDisposable

        ''' <summary>
        ''' Pairs a column from the Attribute enum with a sort direction, and caches the column's
        ''' SQL text by using the enum value as an index into attributeNames.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As dpAppointmentRemindersAllDataReader.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As dpAppointmentRemindersAllDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

            ''' <summary>
            ''' Sorts ascending when no direction is given.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As dpAppointmentRemindersAllDataReader.Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

#Region " Fields "
        Private filterCondition As String
        ''' <summary>
        ''' Holds the result of QueryHelper.AddFilterString for the current Filter, and Open
        ''' concatenates it directly ahead of the date condition.
        ''' </summary>
        Private filterString As String

        Private filterStringCond As String
        Private orderString As String
        ''' <summary>
        ''' Holds the same columns as orderString with each direction flipped.
        ''' </summary>
        Private reverseOrderString As String

        Private orderArray As ArrayList
        Private scmdbuf As String
        Private m_WhereString As String
        Private m_Disposed As Boolean
#End Region

#Region " Constructor "
        ''' <summary>
        ''' Order starts empty, so both order strings are empty; init_reader recomputes them, so
        ''' Order changes take effect at the next Open.
        ''' </summary>
        Public Sub New()
            Init_order_Appointments()
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
        End Sub

        Private Sub init_reader()
            ' Releases the reader, connection and store from a previous Open before they are
            ' replaced; after a plain Dispose this call does nothing because m_Disposed is already
            ' True.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Clears the flag so that the new resources can be released by a later Dispose.
            m_Disposed = False
        End Sub
#End Region

#Region " Fill Methods "
        Public Function Open(ByVal appointmentDate As Date) As System.Data.IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection

            ' With no Filter set, filterString is Nothing and concatenates as empty, giving "
            ' WHERE   T1.[AppointmentDate] = ?".
            m_WhereString = " WHERE " & filterString & "  T1.[AppointmentDate] = ?"
            ' The LEFT JOIN keeps appointments with no matching item, so ItemDescription is null
            ' for them, while the INNER JOIN drops appointments whose ClientGUID has no Client
            ' row.
            scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentCreated], T1.[AppointmentCreatedBy], T1.[ReminderSent], T1.[ClientHasArrived], T1.[AppointmentNotes], T1.[AppointmentConfirmationLetter], T1.[AppointmentStartTime], T1.[AppointmentDate], T1.[AppointmentEndTime], T1.[PractitionerID], T1.[RecurrenceInfo], T1.[ReminderInfo], T1.[AppointmentConfirmationLetterDate], T1.[AppointmentConfirmationLetterSent], T1.[AllDay], T1.[StatusID], T1.[LabelID], T1.[TypeID], T1.[AppointmentCancelled], T1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], T1.[AppointmentTypeID], T1.[AppointmentReferralGUID], T3.[LastName], T3.[FirstName] FROM (([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "



            cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)



            ' The single positional "?" is bound at index 0, and the guard keeps the parameter
            ' count at one if the command already has it.
            If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentDate", System.Data.SqlDbType.DateTime))
            cmAppointmentsSelect3.SetParameterDateObject(0, appointmentDate)
            ' ORs in ReturnNoDataFound while keeping any flags already set.
            cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.ReturnNoDataFound
            ' CloseConnection ties the connection's lifetime to the returned reader, and the
            ' reader is also kept for Dispose.
            AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            Return AppointmentsSelect3
        End Function
#End Region

#Region " Dispose "
        Public Sub Dispose() Implements System.IDisposable.Dispose
            ' Repeated Dispose or Close calls do nothing until the next Open; the nested Finally
            ' blocks still close the connection and run Cleanup if closing the reader throws.
            If m_Disposed = False Then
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
#End Region

#Region " Close "
        Public Sub Close()
            Dispose()
        End Sub
#End Region

#Region " Order property "
        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property
#End Region

#Region " GetOrderString() "
        ''' <summary>
        ''' For example, take [AppointmentDate ascending, AppointmentStartTime descending] with
        ''' True: it gives " ORDER BY  T1.[AppointmentDate],  T1.[AppointmentStartTime] DESC", and
        ''' False flips each direction. An empty list yields "", a Nothing list throws on Count, and
        ''' each item must be an OrderAttribute.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim attr As dpAppointmentRemindersAllDataReader.OrderAttribute
            Dim localOrderString As String = ""
            Dim localOrderHead As String = ""
            If ListOrder.Count > 0 Then
                localOrderHead = " ORDER BY "
            End If
            For Each attr In ListOrder
                If attr.OrderAttributeAscending = AscendingOrder Then
                    localOrderString = localOrderString & localOrderHead & " " & attr.OrderAttributeString
                Else
                    localOrderString = localOrderString & localOrderHead & " " & attr.OrderAttributeString & " DESC"
                End If
                localOrderHead = ", "
            Next
            Return localOrderString
        End Function
#End Region

#Region " filter property "
        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' Recomputes the SQL fragment at once, so the next Open uses it.
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property
#End Region

#Region " Init methods "
        Private Sub Init_order_Appointments()
            Order = New ArrayList
        End Sub
#End Region

        ''' <summary>
        ''' The order must match the Attribute enum, since both OrderAttribute and GetAttributeName
        ''' index this array by enum value; LastName and FirstName have no entry, so they cannot be
        ''' sorted on.
        ''' </summary>
        Private Shared attributeNames() As String = {"T1.[AppointmentGUID]", "T1.[ClientGUID]", "T1.[AppointmentCreated]", "T1.[AppointmentCreatedBy]", "T1.[ReminderSent]", "T1.[ClientHasArrived]", "T1.[AppointmentNotes]", "T1.[AppointmentConfirmationLetter]", "T1.[AppointmentStartTime]", "T1.[AppointmentDate]", "T1.[AppointmentEndTime]", "T1.[PractitionerID]", "T1.[RecurrenceInfo]", "T1.[ReminderInfo]", "T1.[AppointmentConfirmationLetterDate]", "T1.[AppointmentConfirmationLetterSent]", "T1.[AllDay]", "T1.[StatusID]", "T1.[LabelID]", "T1.[TypeID]", "T1.[AppointmentCancelled]", "T1.[AppointmentItemGUID]", "T2.[ItemDescription]", "T1.[AppointmentTypeID]", "T1.[AppointmentReferralGUID]"}

        ''' <summary>
        ''' An enum value outside 0 to 24 throws IndexOutOfRangeException.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As dpAppointmentRemindersAllDataReader.Attribute) As String
            Return attributeNames(attribute)
        End Function

        ''' <summary>
        ''' This is the last step of Dispose; dsDefault is not set to Nothing, so init_reader still
        ''' finds it and calls Dispose, which the disposed flag turns into a no-op.
        ''' </summary>
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub


        ''' <summary>
        ''' Clears the query text and where clause before Open rebuilds them.
        ''' </summary>
        Private Sub Initialize()

            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""

        End Sub

        ''' <summary>
        '''Attribute enumeration.
        ''' </summary>

        Public Enum Attribute
            ''' <summary>
            ''' Each member's numeric value is its index in attributeNames.
            ''' </summary>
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

        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        ''' <summary>
        ''' The command and reader belong to the most recent Open and are released by Dispose.
        ''' </summary>
        Dim cmAppointmentsSelect3 As Deklarit.Data.ReadWriteCommand
        Dim AppointmentsSelect3 As System.Data.IDataReader

    End Class


End Namespace
