' Stand-in for DevExpress.XtraScheduler.Services: the scheduler's state as the program asks about it. This scheduler
' has no drag, resize, in-place editor or animation, and opens no modal form or popup menu of its own that stays open.
Namespace DevExpress.XtraScheduler.Services
    Public Interface ISchedulerStateService
        ReadOnly Property IsDataRefreshAllowed As Boolean
        ReadOnly Property IsPopupMenuOpened As Boolean
        ReadOnly Property IsModalFormOpened As Boolean
        ReadOnly Property IsInplaceEditorOpened As Boolean
        ReadOnly Property IsAppointmentResized As Boolean
        ReadOnly Property IsAnimationActive As Boolean
        ReadOnly Property AreAppointmentsDragged As Boolean
    End Interface

    Friend Class SchedulerStateService
        Implements ISchedulerStateService

        Public ReadOnly Property IsDataRefreshAllowed As Boolean = True Implements ISchedulerStateService.IsDataRefreshAllowed
        Public ReadOnly Property IsPopupMenuOpened As Boolean Implements ISchedulerStateService.IsPopupMenuOpened
        Public ReadOnly Property IsModalFormOpened As Boolean Implements ISchedulerStateService.IsModalFormOpened
        Public ReadOnly Property IsInplaceEditorOpened As Boolean Implements ISchedulerStateService.IsInplaceEditorOpened
        Public ReadOnly Property IsAppointmentResized As Boolean Implements ISchedulerStateService.IsAppointmentResized
        Public ReadOnly Property IsAnimationActive As Boolean Implements ISchedulerStateService.IsAnimationActive
        Public ReadOnly Property AreAppointmentsDragged As Boolean Implements ISchedulerStateService.AreAppointmentsDragged
    End Class

    Public Class SchedulerServices
        Public ReadOnly Property SchedulerState As ISchedulerStateService = New SchedulerStateService()
    End Class
End Namespace
