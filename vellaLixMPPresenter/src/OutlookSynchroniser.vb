' Exports scheduler appointments to an Outlook calendar folder on behalf of one practitioner.
' ExportUpdate saves the user ID, works out a date window from today, creates a DevExpress export
' synchronizer, attaches handlers, sets the folder and the foreign-ID field, runs Synchronize and
' returns how many appointments were synchronized. The Synchronizing handler makes each decision:
' cancelled appointments and Outlook items outside the window are skipped, deletes are limited to
' Outlook items tagged with this user, and creates are limited to this user's resource and are
' tagged as they happen. The user ID, window and count are instance fields that every ExportUpdate
' call overwrites.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Exchange
Imports DevExpress.XtraScheduler.Outlook
Imports DevExpress.XtraScheduler.Outlook.Interop

Public Class OutlookSynchroniser


    ''' <summary>
    ''' These are held as Double so they can be negated and passed to DateAdd.
    ''' </summary>
    Private _appointmentDaysBack As Double = 0
    Private _appointmentDaysForward As Double = 0
    Private _lDateForward As Date
    Private _lDateBack As Date

    ''' <summary>
    ''' This is the field on scheduler appointments that stores the Outlook entry ID and links each
    ''' appointment to its Outlook item.
    ''' </summary>
    Private Const OutlookEntryIDFieldName As String = "OutlookEntryID"
    Private _userID As Integer

    ''' <summary>
    ''' This is the numeric Outlook user property that records which user an exported item belongs
    ''' to.
    ''' </summary>
    Public Const OutlookUserPropertyName As String = "PractitionerID"
    Private count As Integer = 0

    Public Function ExportUpdate(ByRef SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage, ByVal UserID As Integer, ByVal CalendarPath As String, ByVal AppointmentDaysBack As Integer, ByVal AppointmentDaysForward As Integer) As Integer

        ' The count is reset because the Synchronized handler adds to it across the run.
        count = 0
        Me._userID = UserID
        Me._appointmentDaysBack = AppointmentDaysBack
        Me._appointmentDaysForward = AppointmentDaysForward

        ' Both bounds fall at midnight because they are built from Today; with 30 days back and 60
        ' forward, an item at 10:00 on the 60th day ahead is already outside the window.
        _lDateBack = DateAdd(DateInterval.Day, -_appointmentDaysBack, Today)
        _lDateForward = DateAdd(DateInterval.Day, _appointmentDaysForward, Today)

        Dim exportSynchronizer As AppointmentExportSynchronizer = SchedulerStorage1.CreateOutlookExportSynchronizer()

        AddHandler exportSynchronizer.AppointmentSynchronizing, AddressOf synchronizer_AppointmentExportSynchronizing
        AddHandler exportSynchronizer.AppointmentSynchronized, AddressOf synchronizer_AppointmentExportSynchronized

        ' The folder name is set through the ISupportCalendarFolders interface, so the
        ' synchronizer must implement it.
        DirectCast(exportSynchronizer, ISupportCalendarFolders).CalendarFolderName = CalendarPath

        exportSynchronizer.ForeignIdFieldName = OutlookEntryIDFieldName

        exportSynchronizer.Synchronize()
        Return count

    End Function
    Private Sub synchronizer_AppointmentExportSynchronizing(ByVal sender As Object, ByVal e As AppointmentSynchronizingEventArgs)
        If Not IsNothing(e.Appointment) Then
            ' The custom field is used as a Boolean, so an appointment flagged as cancelled is
            ' never exported.
            If e.Appointment.CustomFields.Item("AppointmentCancelled") Then
                e.Cancel = True
                Return
            End If
        End If

        ' This cast relies on the Outlook export synchronizer raising the Outlook-specific
        ' subclass of the event arguments.
        Dim re As OutlookAppointmentSynchronizingEventArgs = DirectCast(e, OutlookAppointmentSynchronizingEventArgs)

        If Not IsNothing(re.OutlookAppointment) Then



            ' The window is tested against the Outlook item's start and only when an Outlook item
            ' is attached.
            If re.OutlookAppointment.Start < _lDateBack OrElse re.OutlookAppointment.Start > _lDateForward Then

                e.Cancel = True

                Return

            End If

        End If

        If e.Operation = SynchronizeOperation.Delete Then
            ' Untagged Outlook items read as -1, so they are kept unless the user ID itself is -1.
            If Me.GetOutlookAppointmentUserId(re.OutlookAppointment) <> Me._userID Then
                e.Cancel = True
            End If
            Return
        End If

        If e.Operation = SynchronizeOperation.Create Then
            ' Only appointments whose resource is this user are created, and each new Outlook item
            ' is stamped so that later deletes recognise it; operations other than create and
            ' delete pass without a user check.
            If CInt(re.Appointment.ResourceId) = Me._userID Then
                SetOutlookAppointmentUserId(re.OutlookAppointment)

                Exit Sub
            Else
                e.Cancel = True

            End If
        End If

    End Sub
    Private Sub synchronizer_AppointmentExportSynchronized(ByVal sender As Object, ByVal e As AppointmentSynchronizedEventArgs)
        ' Each appointment the synchronizer reports as done adds one to the count that
        ' ExportUpdate returns.
        count = count + 1
    End Sub
    ''' <summary>
    ''' Deletes pass unchanged; any other operation is cancelled unless its Outlook item carries
    ''' this user's ID.
    ''' </summary>
    Private Sub synchronizer_AppointmentImportSynchronizing(ByVal sender As Object, ByVal e As AppointmentSynchronizingEventArgs)
        ' Do not import appointments that are not contained in the Outlook Calendar folder of a particular user.
        If e.Operation = SynchronizeOperation.Delete Then
            Return
        End If

        Dim re As OutlookAppointmentSynchronizingEventArgs = DirectCast(e, OutlookAppointmentSynchronizingEventArgs)
        e.Cancel = Me.GetOutlookAppointmentUserId(re.OutlookAppointment) <> Me._userID
    End Sub

    ''' <summary>
    ''' The property is added as a number without being added to folder fields, and its COM wrapper
    ''' is released even if setting the value fails.
    ''' </summary>
    Private Sub SetOutlookAppointmentUserId(ByVal aptItem As _AppointmentItem)
        Dim clientItem As Microsoft.Office.Interop.Outlook.AppointmentItem = DirectCast(aptItem, Microsoft.Office.Interop.Outlook.AppointmentItem)

        Dim userProperty As Microsoft.Office.Interop.Outlook.UserProperty = clientItem.UserProperties.Add(OutlookUserPropertyName, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, False, Type.Missing)
        Try
            userProperty.Value = Me._userID
        Finally
            System.Runtime.InteropServices.Marshal.ReleaseComObject(userProperty)
        End Try
    End Sub
    ''' <summary>
    ''' The scan is linear through the item's user properties, and each property's COM reference is
    ''' released in Finally, including on the early return; -1 means no tag was found.
    ''' </summary>
    Private Function GetOutlookAppointmentUserId(ByVal aptItem As _AppointmentItem) As Integer
        Dim clientItem As Microsoft.Office.Interop.Outlook.AppointmentItem = DirectCast(aptItem, Microsoft.Office.Interop.Outlook.AppointmentItem)

        Dim it As IEnumerator = clientItem.UserProperties.GetEnumerator()
        it.Reset()
        While it.MoveNext()
            ' Optimization required.
            Dim prop As Microsoft.Office.Interop.Outlook.UserProperty = Nothing

            prop = DirectCast(it.Current, Microsoft.Office.Interop.Outlook.UserProperty)
            Try
                If prop.Name = OutlookUserPropertyName Then
                    Return Convert.ToInt32(prop.Value)
                End If
            Finally
                System.Runtime.InteropServices.Marshal.ReleaseComObject(prop)
            End Try
        End While
        Return -1
    End Function
End Class
