' Runs one date-bounded query over appointments, joined to their item, practitioner user and
' client, and returns the open data reader. Open first releases any earlier store, then rebuilds
' the order text from Order and opens a fresh data store. It then builds the WHERE clause from the
' cached Filter text and two date parameters and executes the query. Order and Filter must
' therefore be set before Open. Dispose, or Close, releases the reader, then the connection, then
' the store.
Imports Deklarit.Data

Namespace MPBF.SQLCE

Public Class dpAppointmentsDataReader
  Implements IDisposable


	''' <summary>
	''' Each value is an index into attributeNames, so the enum order and the array order must stay
	''' in step; for example PractitionerFirstName = 12 selects "T3.[UserFirstname]".
	''' </summary>
	Public Enum Attribute
            AppointmentGUID = 0
            ClientGUID = 1
            AppointmentCreated = 2
            AppointmentCreatedBy = 3
            ReminderSent = 4
            ClientHasArrived = 5
            AppointmentNotes = 6
            AppointmentConfirmationLetter = 7
            AppointmentStartTime = 8
            AppointmentDate = 9
            AppointmentEndTime = 10
            PractitionerID = 11
            PractitionerFirstName = 12
            PractitionerLastName = 13
            RecurrenceInfo = 14
            ReminderInfo = 15
            AppointmentConfirmationLetterDate = 16
            AppointmentConfirmationLetterSent = 17
            AllDay = 18
            StatusID = 19
            LabelID = 20
            TypeID = 21
            AppointmentCancelled = 22
            AppointmentItemGUID = 23
            ItemDescription = 24
            AppointmentTypeID = 25
            CancellationReasonGUID = 26
            OutlookEntryID = 27
            AppointmentReferralGUID = 28
            AppointmentGLGUID = 29
            AppointmentInvoiced = 30
            AppointmentLastUpdated = 31
		End Enum

#Region "Attribute names of the dataStore"
	''' <summary>
	''' These are column expressions written with the aliases used in Open's FROM clause (T1
	''' Appointments, T2 Items, T3 Users), so any ORDER BY built from them stays valid only while
	''' those aliases remain.
	''' </summary>
	Private Shared attributeNames As String() = New String(){"T1.[AppointmentGUID]",  _
                   "T1.[ClientGUID]",  _
                   "T1.[AppointmentCreated]",  _
                   "T1.[AppointmentCreatedBy]",  _
                   "T1.[ReminderSent]",  _
                   "T1.[ClientHasArrived]",  _
                   "T1.[AppointmentNotes]",  _
                   "T1.[AppointmentConfirmationLetter]",  _
                   "T1.[AppointmentStartTime]",  _
                   "T1.[AppointmentDate]",  _
                   "T1.[AppointmentEndTime]",  _
                   "T1.[PractitionerID]",  _
                   "T3.[UserFirstname]",  _
                   "T3.[UserLastName]",  _
                   "T1.[RecurrenceInfo]",  _
                   "T1.[ReminderInfo]",  _
                   "T1.[AppointmentConfirmationLetterDate]",  _
                   "T1.[AppointmentConfirmationLetterSent]",  _
                   "T1.[AllDay]",  _
                   "T1.[StatusID]",  _
                   "T1.[LabelID]",  _
                   "T1.[TypeID]",  _
                   "T1.[AppointmentCancelled]",  _
                   "T1.[AppointmentItemGUID]",  _
                   "T2.[ItemDescription]",  _
                   "T1.[AppointmentTypeID]",  _
                   "T1.[CancellationReasonGUID]",  _
                   "T1.[OutlookEntryID]",  _
                   "T1.[AppointmentReferralGUID]",  _
                   "T1.[AppointmentGLGUID]",  _
                   "T1.[AppointmentInvoiced]",  _
                   "T1.[AppointmentLastUpdated]" _
          }
#End Region

	''' <summary>
	''' Order starts as an empty list, so the order strings computed here are empty until entries
	''' are added.
	''' </summary>
	Public Sub New() 
		Init_order_Appointments()
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
	End Sub

    Private Sub init_reader()
        ' A store left from an earlier Open is released first, closing its reader and connection.
        If dsDefault IsNot Nothing Then Dispose()

        Me.Initialize()

        ' The order text is recomputed on every Open, so changes made to Order after construction
        ' take effect here.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
	End Sub

  Public Function Open(ByVal startDate As Date, ByVal endDate As Date) As IDataReader

		init_reader()
        
        connDefault = dsDefault.GetReadWriteConnection
			
        ' The Filter applies to both tests, and any row with TypeID 1 matches whatever its dates. A
        ' Filter that was never set is Nothing, which concatenates as an empty string.
        m_WhereString = " WHERE " & filterString & "  (( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1)"
        ' Items is a LEFT JOIN, so appointments with no item still appear with a null
        ' ItemDescription. Users and Client are INNER JOINs, so appointments without a matching
        ' practitioner or client are dropped. The client LastName and FirstName follow the 32
        ' attribute columns, at reader ordinals 32 and 33.
        scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentCreated], T1.[AppointmentCreatedBy], T1.[ReminderSent], T1.[ClientHasArrived], T1.[AppointmentNotes], T1.[AppointmentConfirmationLetter], T1.[AppointmentStartTime], T1.[AppointmentDate], T1.[AppointmentEndTime], T1.[PractitionerID] AS PractitionerID, T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, T1.[RecurrenceInfo], T1.[ReminderInfo], T1.[AppointmentConfirmationLetterDate], T1.[AppointmentConfirmationLetterSent], T1.[AllDay], T1.[StatusID], T1.[LabelID], T1.[TypeID], T1.[AppointmentCancelled], T1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], T1.[AppointmentTypeID], T1.[CancellationReasonGUID], T1.[OutlookEntryID], T1.[AppointmentReferralGUID], T1.[AppointmentGLGUID], T1.[AppointmentInvoiced], T1.[AppointmentLastUpdated], T4.[LastName], T4.[FirstName] FROM ((([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = T1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & Me.orderString & "  "

		cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        ' Parameters are added only when the command has none. Their order must match the two
        ' positional ? markers, which follow the filter text in the WHERE clause.
        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("StartDate", SqlDbType.DateTime))
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("EndDate", SqlDbType.DateTime))
        End If
        ' Index 0 binds the lower date bound and index 1 the upper. Both bounds are inclusive
        ' because the WHERE clause uses >= and <=.
        cmAppointmentsSelect3.SetParameterDateObject(0, startDate)
        cmAppointmentsSelect3.SetParameterDateObject(1, endDate)
        ' The no-rows flag is ORed into the existing mask, so bits that are already set are kept.
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.NoRowsErrorMask
        ' With CloseConnection, closing the returned reader also closes its connection. The caller
        ' gets the same reader object that Dispose later closes.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
		Return AppointmentsSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before any cleanup, so a second call does nothing even if the first call
        ' throws part way through.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Me.Cleanup()
                End Try
            End Try
        End If
    End Sub


    Public Sub Close()
        Me.Dispose()
    End Sub

#Region "OrderClasses and Enumeration"

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Filter stores the raw condition and also the text produced by AddFilterString. Open
    ''' inserts that text straight after WHERE and before the date test.
    ''' </summary>
    Public Property Filter() As String
        Get
	        Return filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
#End Region

  Private filterCondition As String
  Private filterString As String
  Private filterStringCond As String
  Private orderString As String
  Private reverseOrderString As String

  Private orderArray As ArrayList
  Private scmdbuf As String
  Private m_WhereString As String

	Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
#Region "Command Definitions"
    Private cmAppointmentsSelect3 As ReadWriteCommand
#End Region

#Region "Readers Definitions"
    Private AppointmentsSelect3 As IDataReader

#End Region
#Region "OrderClasses and Enumeration"
    ''' <summary>
    ''' The column text is resolved once, in the constructor, from attributeNames.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Omitting the direction means ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region
#Region "Attribute names of the dataStore"

    ''' <summary>
    ''' A value outside 0 to 31 indexes past attributeNames and throws IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As dpAppointmentsDataReader.Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

    ''' <summary>
    ''' The store is disposed but the field keeps its reference. A later init_reader still sees a
    ''' non-Nothing store and calls Dispose, which only runs if m_Disposed is False.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        Me.m_Disposed = False
        Me.scmdbuf = ""
        Me.m_WhereString = ""
    End Sub

    Private Sub Init_order_Appointments()
       Me.Order = New ArrayList()
   End Sub

   ''' <summary>
   ''' Builds the ORDER BY text. An element is left without DESC when its ascending flag equals
   ''' AscendingOrder, and gets DESC otherwise, so passing False flips every direction. For example,
   ''' AppointmentDate ascending followed by AppointmentStartTime descending, with True, gives "
   ''' ORDER BY  T1.[AppointmentDate],  T1.[AppointmentStartTime] DESC". An empty list gives "". A
   ''' list that is Nothing fails at Count, and a list element that is not an OrderAttribute fails
   ''' the For Each cast.
   ''' </summary>
   Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

       Dim res As String
       Dim elem As OrderAttribute

       ' add the order element

       Dim sOrderString As String = ""
       Dim sPrefix As String = ""

       If ListOrder.Count > 0 Then
           sPrefix = " ORDER BY "
       End If

       For Each elem In ListOrder
           If elem.OrderAttributeAscending = AscendingOrder Then
               sOrderString = sOrderString & sPrefix + " " & elem.OrderAttributeString
           Else
               sOrderString = sOrderString & sPrefix + " " & elem.OrderAttributeString + " DESC"
           End If
           ' Every element after the first is joined with a comma instead of the ORDER BY keyword.
           sPrefix = ", "

       Next

       res = sOrderString

       Return res
   End Function

End Class
End Namespace
