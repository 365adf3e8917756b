' Stand-in for DevExpress.XtraScheduler.UI, the designer-generated scheduler command bars and items: each holds only what the designer
' sets (its place on a bar or ribbon, its editor, its gallery); the bars and items are the XtraBars and Ribbon
' stand-ins'. (Written by a generator from the designer code's calls.) The bar controller runs the items' commands on
' its scheduler.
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

    ' Runs the scheduler commands of its items on its control: new appointment, navigation, zoom, the view switches,
    ' grouping, work time only, print and open; the other items hold only what the designer sets.
    Public Class SchedulerBarController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As DevExpress.XtraScheduler.SchedulerControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each item As BarItem In BarItems
                AddHandler item.ItemClick, Sub(s, e) Execute(DirectCast(s, BarItem))
            Next
        End Sub

        Private Sub Execute(ByVal item As BarItem)
            Dim c As DevExpress.XtraScheduler.SchedulerControl = Control
            If c Is Nothing Then Return
            Dim day As DayView = TryCast(c.ActiveView, DayView)
            Select Case True
                Case TypeOf item Is NewAppointmentItem : c.CreateAppointment(False, False)
                Case TypeOf item Is NewRecurringAppointmentItem : c.CreateAppointment(False, True)
                Case TypeOf item Is NavigateViewBackwardItem : c.GoToDate(c.Start.AddDays(-c.ActiveView.GetVisibleIntervals().Count))
                Case TypeOf item Is NavigateViewForwardItem : c.GoToDate(c.Start.AddDays(c.ActiveView.GetVisibleIntervals().Count))
                Case TypeOf item Is GotoTodayItem : c.GoToDate(Date.Today)
                Case TypeOf item Is SwitchToDayViewItem : c.ActiveViewType = SchedulerViewType.Day
                Case TypeOf item Is SwitchToWorkWeekViewItem : c.ActiveViewType = SchedulerViewType.WorkWeek
                Case TypeOf item Is SwitchToWeekViewItem : c.ActiveViewType = SchedulerViewType.Week
                Case TypeOf item Is SwitchToMonthViewItem : c.ActiveViewType = SchedulerViewType.Month
                Case TypeOf item Is GroupByDateItem : c.GroupType = SchedulerGroupType.Date
                Case TypeOf item Is GroupByResourceItem : c.GroupType = SchedulerGroupType.Resource
                Case TypeOf item Is PrintItem : c.ShowPrintPreview(c.ActivePrintStyle)
                Case TypeOf item Is EditAppointmentQueryItem
                    If c.SelectedAppointment IsNot Nothing Then c.ShowEditAppointmentForm(c.SelectedAppointment)
                Case TypeOf item Is SwitchShowWorkTimeOnlyItem
                    c.DayView.ShowWorkTimeOnly = DirectCast(item, BarCheckItem).Checked
                    c.WorkWeekView.ShowWorkTimeOnly = c.DayView.ShowWorkTimeOnly
                Case (TypeOf item Is ViewZoomInItem OrElse TypeOf item Is ViewZoomOutItem) AndAlso day IsNot Nothing
                    ' The next shorter (zoom in) or longer (zoom out) of the view's time slots becomes its time scale.
                    Dim slots As IEnumerable(Of TimeSpan) = day.TimeSlots.Select(Function(t) t.Value)
                    Dim scale As TimeSpan? = If(TypeOf item Is ViewZoomInItem, slots.Where(Function(v) v < day.TimeScale).OrderByDescending(Function(v) v).Cast(Of TimeSpan?).FirstOrDefault(),
                                                slots.Where(Function(v) v > day.TimeScale).OrderBy(Function(v) v).Cast(Of TimeSpan?).FirstOrDefault())
                    If scale.HasValue Then day.TimeScale = scale.Value
            End Select
            c.Invalidate()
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
