' Stand-in for DevExpress.XtraScheduler.Services: the scheduler's state as the program asks about it: its popup menu
' open, an appointment dragged or resized. This scheduler has no in-place editor or animation, and no modal form of its own.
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
        Friend PopupMenuOpened As Boolean

        Public ReadOnly Property IsPopupMenuOpened As Boolean Implements ISchedulerStateService.IsPopupMenuOpened
            Get
                Return PopupMenuOpened
            End Get
        End Property
        ''' <summary>
        ''' IsModalFormOpened, IsInplaceEditorOpened and IsAnimationActive are never set in this
        ''' stub and always give False, whereas the DevExpress service reports the control's actual
        ''' state.
        ''' </summary>
        Public ReadOnly Property IsModalFormOpened As Boolean Implements ISchedulerStateService.IsModalFormOpened
        Public ReadOnly Property IsInplaceEditorOpened As Boolean Implements ISchedulerStateService.IsInplaceEditorOpened
        Friend Resized As Boolean

        Public ReadOnly Property IsAppointmentResized As Boolean Implements ISchedulerStateService.IsAppointmentResized
            Get
                Return Resized
            End Get
        End Property
        Public ReadOnly Property IsAnimationActive As Boolean Implements ISchedulerStateService.IsAnimationActive
        Friend Dragged As Boolean

        Public ReadOnly Property AreAppointmentsDragged As Boolean Implements ISchedulerStateService.AreAppointmentsDragged
            Get
                Return Dragged
            End Get
        End Property
    End Class

    Public Class SchedulerServices
        Public ReadOnly Property SchedulerState As ISchedulerStateService = New SchedulerStateService()
    End Class
End Namespace
