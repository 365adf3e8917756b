' Stand-in for DevExpress.XtraScheduler.iCalendar: writes a storage's appointments to an iCalendar (.ics) file, one
' VEVENT each, raising AppointmentExporting first so the program can leave one out.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraScheduler.iCalendar.Components

Namespace DevExpress.XtraScheduler
    Public Class AppointmentExportingEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
    End Class

    Public Delegate Sub AppointmentExportingEventHandler(ByVal sender As Object, ByVal e As AppointmentExportingEventArgs)
End Namespace

Namespace DevExpress.XtraScheduler.iCalendar.Components
    Public Class TextProperty
        Public Property Value As String
    End Class

    Public Class VEvent
        Public ReadOnly Property UniqueIdentifier As New TextProperty()
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Summary As String
        Public Property Description As String
        Public Property Location As String

        Friend Sub Write(ByVal w As TextWriter)
            w.WriteLine("BEGIN:VEVENT")
            If UniqueIdentifier.Value IsNot Nothing Then w.WriteLine("UID:" & UniqueIdentifier.Value)
            w.WriteLine("DTSTART:" & Start.ToString("yyyyMMdd\THHmmss"))
            w.WriteLine("DTEND:" & [End].ToString("yyyyMMdd\THHmmss"))
            w.WriteLine("SUMMARY:" & Escape(Summary))
            If Not String.IsNullOrEmpty(Description) Then w.WriteLine("DESCRIPTION:" & Escape(Description))
            If Not String.IsNullOrEmpty(Location) Then w.WriteLine("LOCATION:" & Escape(Location))
            w.WriteLine("END:VEVENT")
        End Sub

        Private Shared Function Escape(ByVal text As String) As String
            Return If(text, "").Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
        End Function
    End Class

    Public Class VCalendar
        Public ReadOnly Property Events As New List(Of VEvent)()
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.iCalendar
    Public Class iCalendarExporter
        Public ReadOnly Property Storage As SchedulerStorageBase
        Private ReadOnly _appointments As AppointmentBaseCollection
        Public ReadOnly Property Calendars As New List(Of VCalendar)()

        Public Event AppointmentExporting As AppointmentExportingEventHandler

        Public Sub New(ByVal storage As SchedulerStorageBase)
            Me.New(storage, Nothing)
        End Sub

        Public Sub New(ByVal storage As SchedulerStorageBase, ByVal appointments As AppointmentBaseCollection)
            Me.Storage = storage
            _appointments = appointments
        End Sub

        Public Overridable Sub Export(ByVal path As String)
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                Export(stream)
            End Using
        End Sub

        Public Overridable Sub Export(ByVal stream As Stream)
            Dim calendar As New VCalendar()
            Dim source As IEnumerable(Of Appointment) = If(_appointments, DirectCast(Storage.Appointments.Items, IEnumerable(Of Appointment)))
            For Each apt As Appointment In source.ToArray()
                Dim e As New AppointmentExportingEventArgs(apt)
                RaiseEvent AppointmentExporting(Me, e)
                If Not e.Cancel Then calendar.Events.Add(PrepareEvent(apt))
            Next
            Calendars.Add(calendar)
            Dim w As New StreamWriter(stream)
            w.WriteLine("BEGIN:VCALENDAR")
            w.WriteLine("VERSION:2.0")
            w.WriteLine("PRODID:-//vellaLix//iCalendar//EN")
            For Each ev As VEvent In calendar.Events
                ev.Write(w)
            Next
            w.WriteLine("END:VCALENDAR")
            w.Flush()
        End Sub

        Protected Overridable Function PrepareEvent(ByVal apt As Appointment) As VEvent
            ' Only the times, subject, description and location are copied, and no UID is set. The
            ' DevExpress exporter also writes an appointment's recurrence rule, which this stub
            ' leaves out.
            Return New VEvent() With {.Start = apt.Start, .End = apt.End, .Summary = apt.Subject, .Description = apt.Description, .Location = apt.Location}
        End Function
    End Class
End Namespace
