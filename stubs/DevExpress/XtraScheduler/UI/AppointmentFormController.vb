' Stand-in for DevExpress.XtraScheduler.UI.AppointmentFormController: an edit form works on a copy of the appointment;
' ApplyChanges writes the copy back to the source (adding a new appointment to the storage), and IsAppointmentChanged
' compares the two.
Namespace DevExpress.XtraScheduler.UI
    Public Class AppointmentFormController
        Private ReadOnly _control As SchedulerControl

        Public ReadOnly Property SourceAppointment As Appointment
        Public ReadOnly Property EditedAppointmentCopy As Appointment

        Public Sub New(ByVal control As SchedulerControl, ByVal apt As Appointment)
            _control = control
            SourceAppointment = apt
            EditedAppointmentCopy = apt.Copy()
        End Sub

        Public ReadOnly Property Control As SchedulerControl
            Get
                Return _control
            End Get
        End Property

        Protected ReadOnly Property Storage As SchedulerStorageBase
            Get
                Return If(_control Is Nothing, Nothing, _control.Storage)
            End Get
        End Property

        ' A new appointment is one the storage does not hold yet.
        Public ReadOnly Property IsNewAppointment As Boolean
            Get
                Return Storage Is Nothing OrElse Not Storage.Appointments.Contains(SourceAppointment)
            End Get
        End Property

        Public Property Subject As String
            Get
                Return EditedAppointmentCopy.Subject
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.Subject = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return EditedAppointmentCopy.Description
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.Description = value
            End Set
        End Property

        Public Property Location As String
            Get
                Return EditedAppointmentCopy.Location
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.Location = value
            End Set
        End Property

        Public Property Start As Date
            Get
                Return EditedAppointmentCopy.Start
            End Get
            Set(ByVal value As Date)
                EditedAppointmentCopy.Start = value
            End Set
        End Property

        Public Property [End] As Date
            Get
                Return EditedAppointmentCopy.End
            End Get
            Set(ByVal value As Date)
                EditedAppointmentCopy.End = value
            End Set
        End Property

        Public Property AllDay As Boolean
            Get
                Return EditedAppointmentCopy.AllDay
            End Get
            Set(ByVal value As Boolean)
                EditedAppointmentCopy.AllDay = value
            End Set
        End Property

        Public Property StatusId As Integer
            Get
                Return EditedAppointmentCopy.StatusId
            End Get
            Set(ByVal value As Integer)
                EditedAppointmentCopy.StatusId = value
            End Set
        End Property

        Public Property LabelId As Integer
            Get
                Return EditedAppointmentCopy.LabelId
            End Get
            Set(ByVal value As Integer)
                EditedAppointmentCopy.LabelId = value
            End Set
        End Property

        Public Property ResourceId As Object
            Get
                Return EditedAppointmentCopy.ResourceId
            End Get
            Set(ByVal value As Object)
                EditedAppointmentCopy.ResourceId = value
            End Set
        End Property

        ' The label and status are kept by their place in the storage's lists (one the storage lacks changes nothing).
        Public Sub SetLabel(ByVal label As AppointmentLabel)
            Dim index As Integer = If(Storage Is Nothing, -1, Storage.Appointments.Labels.IndexOf(label))
            If index >= 0 Then LabelId = index
        End Sub

        Public Sub SetStatus(ByVal status As AppointmentStatus)
            Dim index As Integer = If(Storage Is Nothing, -1, Storage.Appointments.Statuses.IndexOf(status))
            If index >= 0 Then StatusId = index
        End Sub

        ' The status the edit form shows: the one chosen, else the appointment's own.
        Public Function UpdateAppointmentStatus(ByVal currentStatus As AppointmentStatus) As AppointmentStatus
            If currentStatus IsNot Nothing OrElse Storage Is Nothing Then Return currentStatus
            Return Storage.Appointments.Statuses.GetById(StatusId)
        End Function

        Public Property HasReminder As Boolean
            Get
                Return EditedAppointmentCopy.HasReminder
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    EditedAppointmentCopy.Reminders.Clear()
                ElseIf Not EditedAppointmentCopy.HasReminder Then
                    EditedAppointmentCopy.Reminders.Add(New Reminder(EditedAppointmentCopy))
                End If
            End Set
        End Property

        Public Property ReminderTimeBeforeStart As TimeSpan
            Get
                Return If(HasReminder, EditedAppointmentCopy.Reminders(0).TimeBeforeStart, TimeSpan.Zero)
            End Get
            Set(ByVal value As TimeSpan)
                HasReminder = True
                EditedAppointmentCopy.Reminders(0).TimeBeforeStart = value
            End Set
        End Property

        ' The pattern of the occurrence being edited; Nothing when it is not recurring.
        Public ReadOnly Property EditedPattern As Appointment
            Get
                Return If(EditedAppointmentCopy.Type = AppointmentType.Pattern, EditedAppointmentCopy, SourceAppointment.RecurrencePattern)
            End Get
        End Property

        ' A pattern copy for the recurrence form: the edited pattern's, else a new daily recurrence from the start.
        Public Function PrepareToRecurrenceEdit() As Appointment
            Dim pattern As Appointment = If(EditedPattern, EditedAppointmentCopy).Copy()
            If pattern.RecurrenceInfo Is Nothing Then pattern.RecurrenceInfo = New RecurrenceInfo() With {.Start = pattern.Start, .End = pattern.Start.Date.AddDays(10), .OccurrenceCount = 10}
            Return pattern
        End Function

        Public Sub ApplyRecurrence(ByVal pattern As Appointment)
            EditedAppointmentCopy.RecurrenceInfo = pattern.RecurrenceInfo
            EditedAppointmentCopy.SetValue("Type", CInt(AppointmentType.Pattern))
        End Sub

        Public Sub RemoveRecurrence()
            EditedAppointmentCopy.RecurrenceInfo = Nothing
            EditedAppointmentCopy.SetValue("Type", CInt(AppointmentType.Normal))
        End Sub

        ' No other appointment of the same resource overlaps the edited times.
        Public Function IsConflictResolved() As Boolean
            If Storage Is Nothing Then Return True
            Dim edited As New TimeInterval(Start, [End])
            Return Not Storage.Appointments.Items.Any(Function(a) a IsNot SourceAppointment AndAlso Object.Equals(a.ResourceId, ResourceId) AndAlso New TimeInterval(a.Start, a.End).IntersectsWith(edited))
        End Function

        ''' <summary>
        ''' This stub compares only these nine fields, so an edit that touches only reminders or
        ''' recurrence counts as no change here, whereas the DevExpress controller also treats such
        ''' edits as changes.
        ''' </summary>
        Public Overridable Function IsAppointmentChanged() As Boolean
            Dim s As Appointment = SourceAppointment, c As Appointment = EditedAppointmentCopy
            Return s.Start <> c.Start OrElse s.End <> c.End OrElse s.Subject <> c.Subject OrElse s.Description <> c.Description _
                OrElse s.Location <> c.Location OrElse s.StatusId <> c.StatusId OrElse s.LabelId <> c.LabelId _
                OrElse Not Object.Equals(s.ResourceId, c.ResourceId) OrElse s.AllDay <> c.AllDay
        End Function

        Protected Overridable Sub ApplyCustomFieldsValues()
        End Sub

        ' Writes the edited copy to the source appointment, as one change of a stored one; a new appointment is added to
        ' the storage.
        Public Overridable Sub ApplyChanges()
            Dim storage As SchedulerStorageBase = Me.Storage
            Dim isNew As Boolean = IsNewAppointment
            Dim apply As Action = Sub()
                                      SourceAppointment.Start = EditedAppointmentCopy.Start
                                      SourceAppointment.End = EditedAppointmentCopy.End
                                      SourceAppointment.Subject = EditedAppointmentCopy.Subject
                                      SourceAppointment.Description = EditedAppointmentCopy.Description
                                      SourceAppointment.Location = EditedAppointmentCopy.Location
                                      SourceAppointment.StatusId = EditedAppointmentCopy.StatusId
                                      SourceAppointment.LabelId = EditedAppointmentCopy.LabelId
                                      SourceAppointment.ResourceId = EditedAppointmentCopy.ResourceId
                                      SourceAppointment.AllDay = EditedAppointmentCopy.AllDay
                                      SourceAppointment.RecurrenceInfo = EditedAppointmentCopy.RecurrenceInfo
                                      If SourceAppointment.Type <> EditedAppointmentCopy.Type Then SourceAppointment.SetValue("Type", CInt(EditedAppointmentCopy.Type))
                                      SourceAppointment.Reminders.Clear()
                                      For Each r As Reminder In EditedAppointmentCopy.Reminders
                                          SourceAppointment.Reminders.Add(New Reminder(SourceAppointment) With {.TimeBeforeStart = r.TimeBeforeStart})
                                      Next
                                      ApplyCustomFieldsValues()
                                  End Sub
            If Not isNew Then
                SourceAppointment.Change(apply)
                Return
            End If
            apply()
            If storage IsNot Nothing Then storage.Appointments.Add(SourceAppointment)
        End Sub
    End Class
End Namespace
