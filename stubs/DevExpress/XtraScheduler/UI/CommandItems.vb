' Stand-in for DevExpress.XtraScheduler.UI, the designer-generated scheduler command bars and items: each shows its
' command's caption (a group, its name) and holds what the designer sets (its place on a bar or ribbon, its editor, its
' gallery); the bars and items are the XtraBars and Ribbon stand-ins'. (Written by a generator from the designer code's calls.) The bar controller runs the items' commands on
' its scheduler.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraScheduler.UI
    ''' <summary>
    ''' Every caption in this file is a fixed English string, while the library takes its command
    ''' captions from its localizer.
    ''' </summary>
    Public Class ArrangeRibbonPageGroup
        Inherits RibbonPageGroup

        Public Sub New()
            Text = "Arrange"
        End Sub

        Public Property MergeOrder As Integer
    End Class

    Public Class ChangeAppointmentLabelItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Label"
        End Sub
    End Class

    Public Class ChangeAppointmentReminderItem
        Inherits BarEditItem

        Public Sub New()
            Caption = "Reminder"
        End Sub
    End Class

    Public Class ChangeAppointmentStatusItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Show Time As"
        End Sub
    End Class

    Public Class ChangeScaleWidthItem
        Inherits BarEditItem

        Public Sub New()
            Caption = "Scale Width"
        End Sub

        Public Property UseCommandCaption As Boolean
    End Class

    Public Class DeleteAppointmentsItem
        Inherits BarSubItem

        Public Sub New()
            Caption = "Delete"
        End Sub
    End Class

    Public Class DeleteOccurrenceItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Delete Occurrence"
        End Sub
    End Class

    Public Class DeleteSeriesItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Delete Series"
        End Sub
    End Class

    Public Class EditAppointmentQueryItem
        Inherits BarSubItem

        Public Sub New()
            Caption = "Open"
        End Sub
    End Class

    Public Class EditOccurrenceUICommandItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Open Occurrence"
        End Sub
    End Class

    Public Class EditSeriesUICommandItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Open Series"
        End Sub
    End Class

    Public Class GotoTodayItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Today"
        End Sub
    End Class

    Public Class GroupByDateItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Group by Date"
        End Sub
    End Class

    Public Class GroupByResourceItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Group by Resource"
        End Sub
    End Class

    Public Class GroupByRibbonPageGroup
        Inherits RibbonPageGroup

        Public Sub New()
            Text = "Group By"
        End Sub

        Public Property MergeOrder As Integer
    End Class

    Public Class LayoutRibbonPageGroup
        Inherits RibbonPageGroup

        Public Sub New()
            Text = "Layout"
        End Sub

        Public Property MergeOrder As Integer
    End Class

    Public Class NavigateViewBackwardItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Backward"
        End Sub
    End Class

    Public Class NavigateViewForwardItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Forward"
        End Sub
    End Class

    Public Class NavigatorRibbonPageGroup
        Inherits RibbonPageGroup

        Public Sub New()
            Text = "Navigate"
        End Sub

        Public Property MergeOrder As Integer
    End Class

    Public Class NewAppointmentItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "New Appointment"
        End Sub
    End Class

    Public Class NewRecurringAppointmentItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "New Recurring Appointment"
        End Sub
    End Class

    Public Class OpenScheduleItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Open"
        End Sub
    End Class

    Public Class PrintItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Print"
        End Sub
    End Class

    Public Class PrintRibbonPageGroup
        Inherits RibbonPageGroup

        Public Sub New()
            Text = "Print"
        End Sub

        Public Property MergeOrder As Integer
    End Class

    Public Class SaveScheduleItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Save"
        End Sub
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
                ' The stub never changes an item's Checked or Enabled state after a click, while
                ' the library's bar controller keeps them in step with the scheduler, for example
                ' checking the item of the active view.
                Case TypeOf item Is SwitchToDayViewItem : c.ActiveViewType = SchedulerViewType.Day
                Case TypeOf item Is SwitchToWorkWeekViewItem : c.ActiveViewType = SchedulerViewType.WorkWeek
                Case TypeOf item Is SwitchToWeekViewItem : c.ActiveViewType = SchedulerViewType.Week
                Case TypeOf item Is SwitchToMonthViewItem : c.ActiveViewType = SchedulerViewType.Month
                Case TypeOf item Is GroupByDateItem : c.GroupType = SchedulerGroupType.Date
                Case TypeOf item Is GroupByResourceItem : c.GroupType = SchedulerGroupType.Resource
                ' This opens a print preview, while the library's print item prints the schedule.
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

        Public Sub New()
            Caption = "Split"
        End Sub
    End Class

    Public Class SwitchShowWorkTimeOnlyItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Working Hours"
        End Sub
    End Class

    Public Class SwitchTimeScalesCaptionItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Time Scale Captions"
        End Sub
    End Class

    Public Class SwitchTimeScalesItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Time Scales"
        End Sub
    End Class

    Public Class SwitchToDayViewItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Day"
        End Sub
    End Class

    Public Class SwitchToMonthViewItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Month"
        End Sub
    End Class

    Public Class SwitchToWeekViewItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Week"
        End Sub
    End Class

    Public Class SwitchToWorkWeekViewItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Work Week"
        End Sub
    End Class

    Public Class TimeScaleRibbonPageGroup
        Inherits RibbonPageGroup

        Public Sub New()
            Text = "Time Scale"
        End Sub

        Public Property MergeOrder As Integer
    End Class

    Public Class ToggleRecurrenceItem
        Inherits BarCheckItem

        Public Sub New()
            Caption = "Recurrence"
        End Sub
    End Class

    Public Class ViewZoomInItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Zoom In"
        End Sub
    End Class

    Public Class ViewZoomOutItem
        Inherits BarButtonItem

        Public Sub New()
            Caption = "Zoom Out"
        End Sub
    End Class
End Namespace
