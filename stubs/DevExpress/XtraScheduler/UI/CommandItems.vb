' Stand-in for DevExpress.XtraScheduler.UI, the designer-generated scheduler command bars and items: each holds only what the designer
' sets (its place on a bar or ribbon, its editor, its gallery); the bars and items are the XtraBars and Ribbon
' stand-ins'. (Written by a generator from the designer code's calls.)
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraScheduler.UI
    Public Class ArrangeRibbonPageGroup
        Inherits RibbonPageGroup

        Public Property MergeOrder As Integer
    End Class

    Public Class ChangeAppointmentLabelItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeAppointmentReminderItem
        Inherits BarEditItem
    End Class

    Public Class ChangeAppointmentStatusItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeScaleWidthItem
        Inherits BarEditItem

        Public Property UseCommandCaption As Boolean
    End Class

    Public Class DeleteAppointmentsItem
        Inherits BarSubItem
    End Class

    Public Class DeleteOccurrenceItem
        Inherits BarButtonItem
    End Class

    Public Class DeleteSeriesItem
        Inherits BarButtonItem
    End Class

    Public Class EditAppointmentQueryItem
        Inherits BarSubItem
    End Class

    Public Class EditOccurrenceUICommandItem
        Inherits BarButtonItem
    End Class

    Public Class EditSeriesUICommandItem
        Inherits BarButtonItem
    End Class

    Public Class GotoTodayItem
        Inherits BarButtonItem
    End Class

    Public Class GroupByDateItem
        Inherits BarButtonItem
    End Class

    Public Class GroupByResourceItem
        Inherits BarButtonItem
    End Class

    Public Class GroupByRibbonPageGroup
        Inherits RibbonPageGroup

        Public Property MergeOrder As Integer
    End Class

    Public Class LayoutRibbonPageGroup
        Inherits RibbonPageGroup

        Public Property MergeOrder As Integer
    End Class

    Public Class NavigateViewBackwardItem
        Inherits BarButtonItem
    End Class

    Public Class NavigateViewForwardItem
        Inherits BarButtonItem
    End Class

    Public Class NavigatorRibbonPageGroup
        Inherits RibbonPageGroup

        Public Property MergeOrder As Integer
    End Class

    Public Class NewAppointmentItem
        Inherits BarButtonItem
    End Class

    Public Class NewRecurringAppointmentItem
        Inherits BarButtonItem
    End Class

    Public Class OpenScheduleItem
        Inherits BarButtonItem
    End Class

    Public Class PrintItem
        Inherits BarButtonItem
    End Class

    Public Class PrintRibbonPageGroup
        Inherits RibbonPageGroup

        Public Property MergeOrder As Integer
    End Class

    Public Class SaveScheduleItem
        Inherits BarButtonItem
    End Class

    Public Class SchedulerBarController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As DevExpress.XtraScheduler.SchedulerControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SplitAppointmentItem
        Inherits BarButtonItem
    End Class

    Public Class SwitchShowWorkTimeOnlyItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchTimeScalesCaptionItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchTimeScalesItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchToDayViewItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchToMonthViewItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchToWeekViewItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchToWorkWeekViewItem
        Inherits BarCheckItem
    End Class

    Public Class TimeScaleRibbonPageGroup
        Inherits RibbonPageGroup

        Public Property MergeOrder As Integer
    End Class

    Public Class ToggleRecurrenceItem
        Inherits BarCheckItem
    End Class

    Public Class ViewZoomInItem
        Inherits BarButtonItem
    End Class

    Public Class ViewZoomOutItem
        Inherits BarButtonItem
    End Class
End Namespace
