' Stand-in for the DevExpress.XtraScheduler views (day, work week, week, month, timeline), their time rulers and time
' slots, the scheduler's options and the hit test: plain objects holding what the program sets. The control shows one
' day whatever the view; a view names its visible days, and the hit test finds what lies under a point (the date and
' caption lines, an appointment, an all-day or a time cell).
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace DevExpress.XtraScheduler
    <Flags()>
    Public Enum WeekDays
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
        WeekendDays = Sunday Or Saturday
        WorkDays = Monday Or Tuesday Or Wednesday Or Thursday Or Friday
        EveryDay = WeekendDays Or WorkDays
    End Enum

    ''' <summary>
    ''' This collection holds only WeekDays flags, while the library's collection holds work-day
    ''' objects, including holidays and exact work days, and its IsWorkDay takes those into account.
    ''' </summary>
    Public Class WorkDaysCollection
        Inherits Collection(Of WeekDays)

        Public Function IsWorkDay(ByVal day As Date) As Boolean
            Dim flag As WeekDays = CType(1 << CInt(day.DayOfWeek), WeekDays)
            Return Me.Any(Function(d) (d And flag) <> 0)
        End Function
    End Class

    Public Enum UsedAppointmentType
        None
        Recurring
        NonRecurring
        All
        [Custom]
    End Enum

    Public Enum AppointmentConflictsMode
        Allowed
        Forbidden
        [Custom]
    End Enum

    Public Enum RecurrentAppointmentAction
        Ask
        Occurrence
        Series
        Cancel
    End Enum

    Public Enum NavigationButtonVisibility
        [Auto]
        Always
        Never
    End Enum

    Public Enum ToolTipVisibility
        [Standard]
        Always
        Never
    End Enum

    Public Enum SchedulerGroupType
        None
        [Date]
        Resource
    End Enum

    Public Class NavigationButtonOptions
        Public Property Visibility As NavigationButtonVisibility
    End Class

    Public Class SchedulerOptionsView
        Public Property EnableAnimation As Boolean = True
        Public Property ToolTipVisibility As ToolTipVisibility
        ''' <summary>
        ''' The default here is Sunday, while the library's option defaults to the system setting
        ''' taken from the current culture.
        ''' </summary>
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        Public ReadOnly Property NavigationButtons As New NavigationButtonOptions()
    End Class

    Public Class SchedulerOptionsCustomization
        Public Property AllowAppointmentCreate As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDelete As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDrag As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDragBetweenResources As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentEdit As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentResize As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowInplaceEditor As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentMultiSelect As Boolean = True
        Public Property AllowAppointmentConflicts As AppointmentConflictsMode = AppointmentConflictsMode.Allowed
    End Class

    Public Class SchedulerOptionsBehavior
        Public Property SelectOnRightClick As Boolean
        Public Property RecurrentAppointmentDeleteAction As RecurrentAppointmentAction
        Public Property RecurrentAppointmentEditAction As RecurrentAppointmentAction
    End Class

    Public Class SchedulerOptionsPrint
        Public Property PrintStyle As Printing.SchedulerPrintStyleKind = Printing.SchedulerPrintStyleKind.Daily
    End Class

    Public Class TimeRuler
        Public Property Caption As String
        Public Property ShowMinutes As Boolean
        Public Property Visible As Boolean = True
    End Class

    Public Class TimeRulerCollection
        Inherits Collection(Of TimeRuler)
    End Class

    ' A time scale the user can pick for the day views.
    Public Class TimeSlot
        Public Sub New(ByVal value As TimeSpan, ByVal displayName As String, Optional ByVal menuCaption As String = Nothing)
            Me.Value = value
            Me.DisplayName = displayName
            Me.MenuCaption = If(menuCaption, displayName)
        End Sub

        Public Property Value As TimeSpan
        Public Property DisplayName As String
        Public Property MenuCaption As String
    End Class

    Public Class TimeSlotCollection
        Inherits Collection(Of TimeSlot)
    End Class

    Public Enum SchedulerHitTest
        None
        Appointment
        AppointmentContent
        AppointmentTopResize
        AppointmentBottomResize
        ResourceHeader
        HeaderCaption
        DayViewAllDayArea
        Cell
    End Enum

    Public Class SchedulerHitInfo
        Public Sub New(ByVal hitTest As SchedulerHitTest, ByVal viewInfo As Object, ByVal hitPoint As Point)
            Me.HitTest = hitTest
            Me.ViewInfo = viewInfo
            Me.HitPoint = hitPoint
        End Sub

        Public ReadOnly Property HitTest As SchedulerHitTest
        Public ReadOnly Property ViewInfo As Object
        Public ReadOnly Property HitPoint As Point
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Drawing
    ' What a view shows, for the hit test (the control's layout).
    Public Class SchedulerViewInfoBase
        Protected ReadOnly View As SchedulerViewBase

        Friend Sub New(ByVal view As SchedulerViewBase)
            Me.View = view
        End Sub

        Public Function CalcHitInfo(ByVal pt As Point, ByVal layoutOnly As Boolean) As SchedulerHitInfo
            Return View.Control.HitAt(pt, layoutOnly)
        End Function
    End Class

    ' The day view's rows: one a time-scale step of the time shown (the work time when only that shows).
    Public Class DayViewInfo
        Inherits SchedulerViewInfoBase

        Friend Sub New(ByVal view As DayView)
            MyBase.New(view)
        End Sub

        ''' <summary>
        ''' This lists every row of the shown time for the control's start day, whatever the view's
        ''' height or scroll position, while the library lists only the rows on screen.
        ''' </summary>
        Public ReadOnly Property VisibleRows As TimeIntervalCollection
            Get
                Dim day As DayView = DirectCast(View, DayView)
                Dim rows As New TimeIntervalCollection()
                Dim first As TimeSpan = If(day.ShowWorkTimeOnly, day.WorkTime.Start, TimeSpan.Zero)
                Dim last As TimeSpan = If(day.ShowWorkTimeOnly, day.WorkTime.End, TimeSpan.FromDays(1))
                Dim t As TimeSpan = first
                While t < last AndAlso day.TimeScale > TimeSpan.Zero
                    rows.Add(New TimeInterval(day.Control.Start + t, day.TimeScale))
                    t += day.TimeScale
                End While
                Return rows
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraScheduler
    Public MustInherit Class SchedulerViewBase
        Friend Sub New(ByVal control As SchedulerControl, ByVal displayName As String, ByVal days As Integer)
            Me.Control = control
            Me.DisplayName = displayName
            VisibleDays = days
        End Sub

        Public ReadOnly Property Control As SchedulerControl
        Public Property DisplayName As String
        Public Property NavigationButtonVisibility As NavigationButtonVisibility
        Public Property ResourcesPerPage As Integer
        Public Property FirstVisibleResourceIndex As Integer
        Protected VisibleDays As Integer

        Public Overridable ReadOnly Property ViewInfo As Drawing.SchedulerViewInfoBase
            Get
                Return New Drawing.SchedulerViewInfoBase(Me)
            End Get
        End Property

        ' The selected appointment's resource, else the selected cells', else the first resource shown, else Resource.Empty.
        Public ReadOnly Property SelectedResource As Resource
            Get
                Dim storage As SchedulerStorage = Control.Storage
                If storage Is Nothing Then Return Resource.Empty
                Dim apt As Appointment = Control.SelectedAppointment
                Dim r As Resource = If(apt Is Nothing, Control.SelectedCellResource, storage.Resources.GetResourceById(apt.ResourceId))
                If r Is Nothing Then r = storage.Resources.Items.Where(Function(x) x.Visible).Skip(FirstVisibleResourceIndex).FirstOrDefault()
                Return If(r, Resource.Empty)
            End Get
        End Property

        Public Sub LayoutChanged()
            Control.Invalidate()
        End Sub

        Public Sub SelectAppointment(ByVal apt As Appointment)
            Control.SelectedAppointment = apt
        End Sub

        Public Sub GotoTimeInterval(ByVal interval As TimeInterval)
            Control.Start = interval.Start
        End Sub

        ' The days the view spans from the control's start, one interval each.
        Public Function GetVisibleIntervals() As TimeIntervalCollection
            Dim result As New TimeIntervalCollection()
            For i As Integer = 0 To VisibleDays - 1
                result.Add(New TimeInterval(Control.Start.AddDays(i), TimeSpan.FromDays(1)))
            Next
            Return result
        End Function
    End Class

    Public Class DayView
        Inherits SchedulerViewBase

        Friend Sub New(ByVal control As SchedulerControl, Optional ByVal displayName As String = "Day Calendar", Optional ByVal days As Integer = 1)
            MyBase.New(control, displayName, days)
        End Sub

        Public Property ShowAllDayArea As Boolean = True
        Public Property ShowAllAppointmentsAtTimeCells As Boolean
        Public Property ShowWorkTimeOnly As Boolean
        Public Property TimeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public ReadOnly Property WorkTime As New TimeOfDayInterval(TimeSpan.FromHours(8), TimeSpan.FromHours(17))
        Public ReadOnly Property TimeRulers As New TimeRulerCollection()
        Public ReadOnly Property TimeSlots As New TimeSlotCollection()

        ' The time of the top row: the start of the work time when only that shows.
        Public ReadOnly Property TopRowTime As TimeSpan
            Get
                ' This value is fixed by ShowWorkTimeOnly and never follows scrolling, while the
                ' library's TopRowTime can also be set to scroll the view.
                Return If(ShowWorkTimeOnly, WorkTime.Start, TimeSpan.Zero)
            End Get
        End Property

        Public Shadows ReadOnly Property ViewInfo As Drawing.DayViewInfo
            Get
                Return New Drawing.DayViewInfo(Me)
            End Get
        End Property
    End Class

    Public Class WorkWeekView
        Inherits DayView

        ''' <summary>
        ''' The view spans five days from the control's start, whichever weekday that is, while the
        ''' library's work week view shows the work days of the week that holds the selected date.
        ''' </summary>
        Friend Sub New(ByVal control As SchedulerControl)
            MyBase.New(control, "Work Week Calendar", 5)
        End Sub
    End Class

    Public Class WeekView
        Inherits SchedulerViewBase

        Friend Sub New(ByVal control As SchedulerControl)
            MyBase.New(control, "Week Calendar", 7)
        End Sub
    End Class

    Public Class MonthView
        Inherits SchedulerViewBase

        Friend Sub New(ByVal control As SchedulerControl)
            MyBase.New(control, "Month Calendar", 28)
        End Sub

        Public Property WeekCount As Integer
            Get
                Return VisibleDays \ 7
            End Get
            Set(ByVal value As Integer)
                VisibleDays = value * 7
            End Set
        End Property
    End Class

    Public Class TimelineView
        Inherits SchedulerViewBase

        Friend Sub New(ByVal control As SchedulerControl)
            MyBase.New(control, "Timeline", 1)
        End Sub
    End Class

    Public Class SchedulerViewRepository
        Friend Sub New(ByVal control As SchedulerControl)
            DayView = New DayView(control)
            WorkWeekView = New WorkWeekView(control)
            WeekView = New WeekView(control)
            MonthView = New MonthView(control)
            TimelineView = New TimelineView(control)
        End Sub

        Public ReadOnly Property DayView As DayView
        Public ReadOnly Property WorkWeekView As WorkWeekView
        Public ReadOnly Property WeekView As WeekView
        Public ReadOnly Property MonthView As MonthView
        Public ReadOnly Property TimelineView As TimelineView

        ''' <summary>
        ''' FullWeek gives the week view here, and any type not listed gives the timeline view,
        ''' while the library has a separate view for each of these types.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal type As SchedulerViewType) As SchedulerViewBase
            Get
                Select Case type
                    Case SchedulerViewType.Day : Return DayView
                    Case SchedulerViewType.WorkWeek : Return WorkWeekView
                    Case SchedulerViewType.Week, SchedulerViewType.FullWeek : Return WeekView
                    Case SchedulerViewType.Month : Return MonthView
                    Case Else : Return TimelineView
                End Select
            End Get
        End Property
    End Class
End Namespace
