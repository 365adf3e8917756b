' Stand-in for DevExpress.XtraScheduler.Exchange/.Outlook: synchronising a storage with an Outlook calendar. Outlook is
' a host program these machines lack, so the export synchronizer finds no calendar: Synchronize writes no item and
' raises no item events.
Imports System.ComponentModel

Namespace DevExpress.XtraScheduler
    Public Enum SynchronizeOperation
        Create
        Replace
        Delete
    End Enum

    Public Class AppointmentSynchronizingEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal apt As Appointment, ByVal operation As SynchronizeOperation)
            Appointment = apt
            Me.Operation = operation
        End Sub

        Public ReadOnly Property Appointment As Appointment
        Public Property Operation As SynchronizeOperation
    End Class

    Public Delegate Sub AppointmentSynchronizingEventHandler(ByVal sender As Object, ByVal e As AppointmentSynchronizingEventArgs)

    Public Class AppointmentSynchronizedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
    End Class

    Public Delegate Sub AppointmentSynchronizedEventHandler(ByVal sender As Object, ByVal e As AppointmentSynchronizedEventArgs)

    Partial Public MustInherit Class SchedulerStorageBase
        Public Function CreateOutlookExportSynchronizer() As Exchange.AppointmentExportSynchronizer
            Return New Outlook.OutlookExportSynchronizer(Me)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Exchange
    Public MustInherit Class AppointmentExportSynchronizer
        Protected Sub New(ByVal storage As SchedulerStorageBase)
            Me.Storage = storage
        End Sub

        Public ReadOnly Property Storage As SchedulerStorageBase
        ' The custom field that keeps each appointment's Outlook entry id.
        Public Property ForeignIdFieldName As String

        Public Event AppointmentSynchronizing As AppointmentSynchronizingEventHandler
        Public Event AppointmentSynchronized As AppointmentSynchronizedEventHandler

        Public MustOverride Sub Synchronize()

        Protected Function OnSynchronizing(ByVal e As AppointmentSynchronizingEventArgs) As Boolean
            RaiseEvent AppointmentSynchronizing(Me, e)
            Return Not e.Cancel
        End Function

        Protected Sub OnSynchronized(ByVal e As AppointmentSynchronizedEventArgs)
            RaiseEvent AppointmentSynchronized(Me, e)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Outlook.Interop
    ' An Outlook appointment item.
    Public Interface _AppointmentItem
        Property Start As Date
        Property [End] As Date
        Property Subject As String
    End Interface
End Namespace

Namespace DevExpress.XtraScheduler.Outlook
    Public Interface ISupportCalendarFolders
        Property CalendarFolderName As String
    End Interface

    Public Class OutlookAppointmentSynchronizingEventArgs
        Inherits AppointmentSynchronizingEventArgs

        Public Sub New(ByVal apt As Appointment, ByVal operation As SynchronizeOperation, ByVal outlookAppointment As Interop._AppointmentItem)
            MyBase.New(apt, operation)
            Me.OutlookAppointment = outlookAppointment
        End Sub

        Public ReadOnly Property OutlookAppointment As Interop._AppointmentItem
    End Class

    ''' <summary>
    ''' Synchronize below has an empty body, so it reads no appointment from the storage and never
    ''' raises AppointmentSynchronizing or AppointmentSynchronized; the DevExpress
    ''' OutlookExportSynchronizer it imitates writes the storage's appointments to an Outlook
    ''' calendar and raises those events as it goes.
    ''' </summary>
    Public Class OutlookExportSynchronizer
        Inherits Exchange.AppointmentExportSynchronizer
        Implements ISupportCalendarFolders

        Public Sub New(ByVal storage As SchedulerStorageBase)
            MyBase.New(storage)
        End Sub

        Public Property CalendarFolderName As String Implements ISupportCalendarFolders.CalendarFolderName

        ' No Outlook calendar is there to write to.
        Public Overrides Sub Synchronize()
        End Sub
    End Class
End Namespace
