' Exports one practitioner's appointments to an iCalendar file. It extends the DevExpress
' iCalendarExporter: Export clears the Calendars collection before the base export, and
' PrepareEvent replaces each event's UID with the appointment's GUID from its data row, so an
' appointment keeps the same UID across exports. The AppointmentExporting handler cancels
' appointments belonging to other resources and adds one to thecount for each kept appointment;
' thecount is never reset here. GetPractitionerFileName returns a user's iCalID and first assigns
' and commits a new GUID if none is set.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.iCalendar
Imports DevExpress.XtraScheduler.iCalendar.Components
Imports DevExpress.XtraScheduler.Outlook
Imports System.Data
Imports vellaLix.Data
Imports DevExpress.Xpo

Public Class iCalExporter
    Inherits iCalendarExporter
    Public _webUserID As Integer
    Private Const WebURL As String = "https://www.clinicsoftware.example/services/xmlrpc"
    Public PractitionerID As Integer
    Public thecount As Integer

#Region "Constructor"
    Public Sub New()
        ' Without arguments, the exporter works on a new, empty SchedulerStorage.
        MyBase.New(New SchedulerStorage)
    End Sub

    Public Sub New(ByVal storage As SchedulerStorageBase, ByVal appointments As AppointmentBaseCollection)
        MyBase.New(storage, appointments)
    End Sub

#End Region

#Region "Export"
    Public Overrides Sub Export(ByVal path As String)

        Calendars.Clear()

        MyBase.Export(path)
    End Sub
    ' Methods
    Protected Overrides Function PrepareEvent(ByVal apt As Appointment) As DevExpress.XtraScheduler.iCalendar.Components.VEvent
        Dim vEvent As VEvent = MyBase.PrepareEvent(apt)
        vEvent.UniqueIdentifier.Value = Me.GetAppointmentGUID(apt)
        Return vEvent
    End Function

    Private Function GetAppointmentGUID(ByVal apt As Appointment) As String

        ' The cast expects storage bound to DataTable or DataView rows; when no row is found, the
        ' UID is set to Nothing.
        Dim row As DataRowView = DirectCast(Storage.GetObjectRow(apt), DataRowView)
        If (row IsNot Nothing) Then
            Dim guidValue As Object = row.Item("AppointmentGUID")
            Dim g As Guid = CType(guidValue, Guid)
            Return g.ToString
        End If
        Return Nothing

    End Function
    Private Sub iCalExporter_AppointmentExporting(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentExportingEventArgs) Handles MyBase.AppointmentExporting
        ' ResourceId is an Object, so it matches only a boxed Integer of the same value as
        ' PractitionerID.
        If e.Appointment.ResourceId.Equals(PractitionerID) Then
            thecount = thecount + 1
        Else
            e.Cancel = True
        End If

    End Sub

    Public Function GetPractitionerFileName(ByVal i As Integer) As String

        Using uow As New UnitOfWork(XpoDefault.DataLayer)

        Dim usr As Users = uow.GetObjectByKey(Of Users)(i)

        ' A missing or empty iCalID gets a new GUID that is committed at once, so later calls
        ' return the same name.
        If IsDBNull(usr.iCalID) OrElse usr.iCalID.Equals(Guid.Empty) Then
            usr.SetMemberValue("iCalID", Guid.NewGuid)
            uow.CommitChanges()
        End If

        Return usr.iCalID.ToString
        End Using

    End Function

#End Region

End Class
