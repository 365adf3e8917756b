' Stand-in for the DevExpress.XtraScheduler event arguments the program handles (scheduler control and storage events).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils.Menu

Namespace DevExpress.XtraScheduler
    Public Class AppointmentEventArgs
        Inherits EventArgs

        Public Sub New(ByVal apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
    End Class

    Public Class AppointmentFormEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(ByVal apt As Appointment)
            MyBase.New(apt)
        End Sub

        Public Property Handled As Boolean
        Public Property DialogResult As DialogResult = DialogResult.None
        Public Property OpenRecurrenceForm As Boolean
        Public Property [ReadOnly] As Boolean
    End Class

    Public Delegate Sub AppointmentFormEventHandler(ByVal sender As Object, ByVal e As AppointmentFormEventArgs)

    Public Class AppointmentOperationEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(ByVal apt As Appointment)
            MyBase.New(apt)
        End Sub

        Public Property Allow As Boolean = True
    End Class

    Public Delegate Sub AppointmentOperationEventHandler(ByVal sender As Object, ByVal e As AppointmentOperationEventArgs)

    Public Class AppointmentConflictEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(ByVal apt As Appointment, ByVal conflicts As AppointmentBaseCollection)
            MyBase.New(apt)
            Me.Conflicts = conflicts
        End Sub

        Public ReadOnly Property Conflicts As AppointmentBaseCollection
    End Class

    Public Delegate Sub AppointmentConflictEventHandler(ByVal sender As Object, ByVal e As AppointmentConflictEventArgs)

    Public Class AppointmentDisplayTextEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(ByVal apt As Appointment, ByVal text As String)
            MyBase.New(apt)
            Me.Text = text
        End Sub

        Public Property Text As String
        Public Property Description As String
    End Class

    Public Delegate Sub AppointmentDisplayTextEventHandler(ByVal sender As Object, ByVal e As AppointmentDisplayTextEventArgs)

    Public Class ActiveViewChangingEventArgs
        Inherits CancelEventArgs

        Public Property OldViewType As SchedulerViewType
        Public Property NewViewType As SchedulerViewType
    End Class

    Public Delegate Sub ActiveViewChangingEventHandler(ByVal sender As Object, ByVal e As ActiveViewChangingEventArgs)

    ' The ids of the scheduler's own popup-menu items.
    Public Enum SchedulerMenuItemId
        [Custom]
        OpenAppointment
        OpenRecurringAppointment
        DeleteAppointment
        NewAppointment
        NewAllDayEvent
        NewRecurringAppointment
        NewRecurringEvent
        LabelSubMenu
        StatusSubMenu
        LabelItems
        StatusItems
        DefaultMenu
        AppointmentMenu
    End Enum

    Public Class SchedulerMenuItem
        Inherits DXMenuItem

        Public Property Id As SchedulerMenuItemId

        Public Sub New(ByVal caption As String, ByVal id As SchedulerMenuItemId)
            MyBase.New(caption)
            Me.Id = id
        End Sub
    End Class

    ' The scheduler's popup menu: its items, found and removed by id.
    Public Class SchedulerPopupMenu
        Inherits DXPopupMenu

        Public Property Id As SchedulerMenuItemId

        Public Function GetMenuItemById(ByVal id As SchedulerMenuItemId) As DXMenuItem
            Return Items.OfType(Of SchedulerMenuItem)().FirstOrDefault(Function(i) i.Id = id)
        End Function

        Public Function GetPopupMenuById(ByVal id As SchedulerMenuItemId, Optional ByVal recursive As Boolean = False) As SchedulerPopupMenu
            Return Items.OfType(Of SchedulerPopupMenu)().FirstOrDefault(Function(i) i.Id = id)
        End Function

        Public Function RemoveMenuItem(ByVal id As SchedulerMenuItemId) As Boolean
            Dim item As DXMenuItem = GetMenuItemById(id)
            Return item IsNot Nothing AndAlso Items.Remove(item)
        End Function

        Public Sub MoveMenuItem(ByVal item As DXMenuItem, ByVal index As Integer)
            Items.Remove(item)
            Items.Insert(Math.Min(index, Items.Count), item)
        End Sub
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal menu As SchedulerPopupMenu)
            Me.Menu = menu
        End Sub

        Public Property Menu As SchedulerPopupMenu
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs)
End Namespace
