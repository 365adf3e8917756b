''' <summary>
''' The copy-appointment dialog of the appointment book: the date the first copy goes to and how many
''' copies to make. Each further copy is the same number of days (Duration) after the previous one.
''' </summary>
Public Class AppointmentCopy

    Private ReadOnly _appointmentStart As Date

    Public Sub New(ByVal appointmentStart As Date)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _appointmentStart = appointmentStart
        lblAppointment.Text = String.Format("Appointment: {0:D} {0:t}", appointmentStart)
        deCopyTo.EditValue = appointmentStart.Date.AddDays(7)
        seOccurences.Value = 1
    End Sub

    ''' <summary>
    ''' Days from the appointment to its first copy (and between copies).
    ''' </summary>
    Public ReadOnly Property Duration As Integer
        Get
            Return CInt((deCopyTo.DateTime.Date - _appointmentStart.Date).TotalDays)
        End Get
    End Property

    Public ReadOnly Property Occurences As Integer
        Get
            Return CInt(seOccurences.Value)
        End Get
    End Property

End Class
