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

        Public Overridable Function IsAppointmentChanged() As Boolean
            Dim s As Appointment = SourceAppointment, c As Appointment = EditedAppointmentCopy
            Return s.Start <> c.Start OrElse s.End <> c.End OrElse s.Subject <> c.Subject OrElse s.Description <> c.Description _
                OrElse s.Location <> c.Location OrElse s.StatusId <> c.StatusId OrElse s.LabelId <> c.LabelId _
                OrElse Not Object.Equals(s.ResourceId, c.ResourceId) OrElse s.AllDay <> c.AllDay
        End Function

        Protected Overridable Sub ApplyCustomFieldsValues()
        End Sub

        ' Writes the edited copy to the source appointment; a new appointment is added to the storage.
        Public Overridable Sub ApplyChanges()
            Dim storage As SchedulerStorageBase = Me.Storage
            Dim isNew As Boolean = IsNewAppointment
            If Not isNew AndAlso Not storage.RaiseChanging(SourceAppointment) Then Return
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
            ApplyCustomFieldsValues()
            If storage Is Nothing Then Return
            If isNew Then
                storage.Appointments.Add(SourceAppointment)
            Else
                storage.RaiseChanged(SourceAppointment)
            End If
        End Sub
    End Class
End Namespace
