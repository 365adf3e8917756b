Namespace Global.vellaLix.MPBF
    ''' <summary>
    ''' The AppointmentTypeID values an appointment is stored with, as the edit form's type radio
    ''' items hold them: 1 a client appointment, 2 a meeting, 3 a casual appointment.
    ''' </summary>
    Public Class MPConstants
        Public Enum AppointmentTypeIDs
            Regular = 1
            Meeting = 2
            Casual = 3
        End Enum
    End Class
End Namespace
