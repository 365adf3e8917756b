' Stand-in for DevExpress.XtraScheduler.SchedulerControl, a renderer: it shows the appointments its storage holds for
' the day at Start, one line each ("09:00-09:30  Subject", the text InitAppointmentDisplayText gives), leaving out those
' of hidden resources; a day view with its all-day area first shows a line for each resource (CustomDrawDayViewAllDayArea
' draws it). A double-click on a line raises EditAppointmentFormShowing for that appointment (elsewhere, for a new one
' in the selected interval once AllowAppointmentCreate allows it), Delete asks
' AllowAppointmentDelete before removing it, and a right-click raises PopupMenuShowing before showing the menu.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraScheduler
    Public Enum SchedulerViewType
        Day
        Week
        Month
        Timeline
        WorkWeek
        FullWeek
        Gantt
    End Enum

    Public Class SchedulerControl
        Inherits Control
        Implements ISupportInitialize

        Private _storage As SchedulerStorage
        Private _start As Date = Date.Today

        Private _updateCount As Integer

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Window
            Views = New SchedulerViewRepository(Me)
        End Sub

        Public ReadOnly Property Views As SchedulerViewRepository
        Public ReadOnly Property OptionsView As New SchedulerOptionsView()
        Public ReadOnly Property OptionsCustomization As New SchedulerOptionsCustomization()
        Public ReadOnly Property OptionsBehavior As New SchedulerOptionsBehavior()
        Public ReadOnly Property OptionsPrint As New SchedulerOptionsPrint()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property WorkDays As New WorkDaysCollection() From {WeekDays.WorkDays}
        Public ReadOnly Property PrintStyles As New Printing.SchedulerPrintStyleCollection()
        Public ReadOnly Property SelectedAppointments As New AppointmentBaseCollection()
        Public Property GroupType As SchedulerGroupType
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property MenuManager As Object

        Public ReadOnly Property DayView As DayView
            Get
                Return Views.DayView
            End Get
        End Property

        Public ReadOnly Property WorkWeekView As WorkWeekView
            Get
                Return Views.WorkWeekView
            End Get
        End Property

        Public ReadOnly Property ActiveView As SchedulerViewBase
            Get
                Return Views(_viewType)
            End Get
        End Property

        ' The print style the page setup works on: the one OptionsPrint names, until one is set.
        Private _activePrintStyle As Printing.SchedulerPrintStyle

        Public Property ActivePrintStyle As Printing.SchedulerPrintStyle
            Get
                Return If(_activePrintStyle, PrintStyles(OptionsPrint.PrintStyle))
            End Get
            Set(ByVal value As Printing.SchedulerPrintStyle)
                _activePrintStyle = value
            End Set
        End Property

        ' Recurring appointments need a storage that maps their recurrence.
        Public ReadOnly Property SupportsRecurrence As Boolean
            Get
                Return _storage IsNot Nothing AndAlso Not String.IsNullOrEmpty(_storage.Appointments.Mappings.RecurrenceInfo)
            End Get
        End Property

        ' The first time-scale cell of the work time on the day shown (today: the first cell not yet begun, if later).
        Public ReadOnly Property SelectedInterval As TimeInterval
            Get
                Dim scale As Long = Math.Max(1, DayView.TimeScale.Ticks)
                Dim first As Date = _start + DayView.WorkTime.Start
                If _start = Date.Today AndAlso first < Date.Now Then first = _start.AddTicks((Date.Now - _start).Ticks \ scale * scale + scale)
                Return New TimeInterval(first, DayView.TimeScale)
            End Get
        End Property

        Public Sub GoToDate(ByVal [date] As Date)
            Start = [date]
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Public Sub BeginUpdate()
            _updateCount += 1
        End Sub

        Public Sub EndUpdate()
            If _updateCount > 0 Then _updateCount -= 1
            If _updateCount = 0 Then Invalidate()
        End Sub

        ' A new appointment in the selected interval, for the selected resource, opened in the edit form.
        Public Sub CreateAppointment(ByVal allDay As Boolean, ByVal recurring As Boolean)
            If _storage Is Nothing Then Return
            Dim apt As Appointment = _storage.CreateAppointment(If(recurring, AppointmentType.Pattern, AppointmentType.Normal))
            apt.Start = SelectedInterval.Start
            apt.End = SelectedInterval.End
            apt.AllDay = allDay
            apt.ResourceId = ActiveView.SelectedResource.Id
            Dim args As New AppointmentOperationEventArgs(apt)
            RaiseEvent AllowAppointmentCreate(Me, args)
            If args.Allow Then ShowEditAppointmentForm(apt)
        End Sub

        Public Sub ShowPrintPreview(ByVal style As Printing.SchedulerPrintStyle)
            Using dialog As New PrintPreviewDialog() With {.Document = style.CreateDocument(Me)}
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(ByVal value As SchedulerStorage)
                _storage = value
                Invalidate()
            End Set
        End Property

        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(ByVal value As Date)
                If value.Date = _start Then Return
                _start = value.Date
                Invalidate()
                RaiseEvent VisibleIntervalChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Event VisibleIntervalChanged As EventHandler

        Private _viewType As SchedulerViewType = SchedulerViewType.Day

        Public Event EditAppointmentFormShowing As AppointmentFormEventHandler
        Public Event AllowAppointmentDelete As AppointmentOperationEventHandler
        Public Event AllowAppointmentEdit As AppointmentOperationEventHandler
        Public Event AllowAppointmentResize As AppointmentOperationEventHandler
        Public Event AllowAppointmentDrag As AppointmentOperationEventHandler
        Public Event AllowAppointmentDragBetweenResources As AppointmentOperationEventHandler
        Public Event AllowAppointmentCreate As AppointmentOperationEventHandler
        Public Event AllowAppointmentConflicts As AppointmentConflictEventHandler
        Public Event InitAppointmentDisplayText As AppointmentDisplayTextEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event ActiveViewChanging As ActiveViewChangingEventHandler
        Public Event ActiveViewChanged As EventHandler
        Public Event AppointmentDrop As AppointmentDragEventHandler
        Public Event AppointmentResized As AppointmentResizeEventHandler
        Public Event QueryWorkTime As QueryWorkTimeEventHandler
        Public Event DateNavigatorQueryActiveViewType As DateNavigatorQueryActiveViewTypeHandler
        Public Event CustomDrawAppointmentBackground As CustomDrawObjectEventHandler
        Public Event CustomDrawDayViewAllDayArea As CustomDrawObjectEventHandler
        Public Event CustomDrawTimeCell As CustomDrawObjectEventHandler
        Public Event InitAppointmentImages As AppointmentImagesEventHandler
        Public Event AppointmentViewInfoCustomizing As AppointmentViewInfoCustomizingEventHandler

        Public ReadOnly Property Services As New Services.SchedulerServices()

        Public Overloads Function GetService(ByVal serviceType As Type) As Object
            If serviceType Is GetType(Services.ISchedulerStateService) Then Return Services.SchedulerState
            Return MyBase.GetService(serviceType)
        End Function

        Public Property ActiveViewType As SchedulerViewType
            Get
                Return _viewType
            End Get
            Set(ByVal value As SchedulerViewType)
                If value = _viewType Then Return
                Dim e As New ActiveViewChangingEventArgs() With {.OldViewType = _viewType, .NewViewType = value}
                RaiseEvent ActiveViewChanging(Me, e)
                If e.Cancel Then Return
                _viewType = value
                RaiseEvent ActiveViewChanged(Me, EventArgs.Empty)
                Invalidate()
            End Set
        End Property

        ' The day's appointments of visible resources, earliest first.
        Public Function GetVisibleAppointments() As Appointment()
            If _storage Is Nothing Then Return New Appointment() {}
            Return _storage.GetAppointments(_start, _start.AddDays(1)).Where(Function(a) IsResourceVisible(a.ResourceId)).OrderBy(Function(a) a.Start).ToArray()
        End Function

        Private Function IsResourceVisible(ByVal id As Object) As Boolean
            Dim r As Resource = _storage.Resources.GetResourceById(id)
            Return r Is Nothing OrElse (r.Visible AndAlso Not _storage.IsFilteredOut(r))
        End Function

        ' In a day view with its all-day area, each visible resource gets an all-day line under the date.
        Friend Function AllDayResources() As Resource()
            Dim day As DayView = TryCast(ActiveView, DayView)
            If _storage Is Nothing OrElse day Is Nothing OrElse Not day.ShowAllDayArea Then Return New Resource() {}
            Return _storage.Resources.Items.Where(Function(r) r.Visible AndAlso Not _storage.IsFilteredOut(r)).ToArray()
        End Function

        ' The resource of the last all-day line clicked.
        Friend SelectedAllDayResource As Resource

        Friend Function ResourceAt(ByVal y As Integer) As Resource
            Dim index As Integer = (y - 2) \ (Font.Height + 2) - 1
            Dim resources As Resource() = AllDayResources()
            Return If(index >= 0 AndAlso index < resources.Length, resources(index), Nothing)
        End Function

        Friend Function AppointmentAt(ByVal y As Integer) As Appointment
            Dim index As Integer = (y - 2) \ (Font.Height + 2) - 1 - AllDayResources().Length
            Dim apts As Appointment() = GetVisibleAppointments()
            Return If(index >= 0 AndAlso index < apts.Length, apts(index), Nothing)
        End Function

        ' Raises EditAppointmentFormShowing; the program shows its own form and sets Handled.
        Public Sub ShowEditAppointmentForm(ByVal apt As Appointment, Optional ByVal [readOnly] As Boolean = False)
            RaiseEvent EditAppointmentFormShowing(Me, New AppointmentFormEventArgs(apt) With {.ReadOnly = [readOnly]})
            Invalidate()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim apt As Appointment = AppointmentAt(PointToClient(MousePosition).Y)
            If apt Is Nothing Then CreateAppointment(False, False) Else ShowEditAppointmentForm(apt)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse e.KeyCode <> Keys.Delete OrElse SelectedAppointment Is Nothing Then Return
            Dim args As New AppointmentOperationEventArgs(SelectedAppointment)
            RaiseEvent AllowAppointmentDelete(Me, args)
            If args.Allow Then
                _storage.Appointments.Remove(SelectedAppointment)
                SelectedAppointment = Nothing
                Invalidate()
            End If
        End Sub

        Public Property SelectedAppointment As Appointment
            Get
                Return SelectedAppointments.FirstOrDefault()
            End Get
            Set(ByVal value As Appointment)
                SelectedAppointments.Clear()
                If value IsNot Nothing Then SelectedAppointments.Add(value)
            End Set
        End Property

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            SelectedAppointment = AppointmentAt(e.Y)
            SelectedAllDayResource = ResourceAt(e.Y)
            Invalidate()
            If e.Button <> MouseButtons.Right Then Return
            Dim menu As New SchedulerPopupMenu()
            If SelectedAppointment Is Nothing Then
                menu.Id = SchedulerMenuItemId.DefaultMenu
                menu.Items.Add(New SchedulerMenuItem("New Appointment", SchedulerMenuItemId.NewAppointment))
            Else
                menu.Id = SchedulerMenuItemId.AppointmentMenu
                menu.Items.Add(New SchedulerMenuItem("Open", SchedulerMenuItemId.OpenAppointment))
                menu.Items.Add(New SchedulerMenuItem("Delete", SchedulerMenuItemId.DeleteAppointment))
            End If
            Dim apt As Appointment = SelectedAppointment
            For Each item As SchedulerMenuItem In menu.Items.OfType(Of SchedulerMenuItem)()
                Dim id As SchedulerMenuItemId = item.Id
                AddHandler item.Click, Sub(s, a)
                                           If id = SchedulerMenuItemId.DeleteAppointment Then
                                               OnKeyDown(New KeyEventArgs(Keys.Delete))
                                           ElseIf apt Is Nothing Then
                                               CreateAppointment(False, False)
                                           Else
                                               ShowEditAppointmentForm(apt)
                                           End If
                                       End Sub
            Next
            RaiseEvent PopupMenuShowing(Me, New PopupMenuShowingEventArgs(menu))
            menu.ShowPopup(Me, e.Location)
        End Sub

        Public Sub RefreshData()
            Invalidate()
        End Sub

        ' The lines the control shows, one a visible appointment.
        Public Function GetDisplayLines() As String()
            Return GetVisibleAppointments().Select(Function(a) DisplayText(a)).ToArray()
        End Function

        Private Function DisplayText(ByVal apt As Appointment) As String
            Dim e As New AppointmentDisplayTextEventArgs(apt, apt.Subject) With {.Description = apt.Description}
            RaiseEvent InitAppointmentDisplayText(Me, e)
            Return String.Format("{0:HH:mm}-{1:HH:mm}  {2}", apt.Start, apt.End, e.Text)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y As Single = 2
            e.Graphics.DrawString(_start.ToLongDateString(), Font, SystemBrushes.ControlText, 2, y)
            For Each r As Resource In AllDayResources()
                y += Font.Height + 2
                e.Graphics.DrawString(r.Caption, Font, SystemBrushes.ControlText, 6, y)
                Dim bounds As New Rectangle(126, CInt(y), Math.Max(0, Width - 132), Font.Height)
                Dim cell As New Drawing.AllDayAreaCell() With {.Resource = r, .Interval = New TimeInterval(_start, TimeSpan.FromDays(1)), .Bounds = bounds,
                    .ContentBounds = bounds, .Cache = New Drawing.GraphicsCache(e.Graphics), .Selected = r Is SelectedAllDayResource}
                cell.Appearance.Font = Font
                Dim g As Graphics = e.Graphics
                Dim drawDefault As Action = Sub() g.FillRectangle(If(cell.Selected, SystemBrushes.Highlight, SystemBrushes.Control), bounds)
                Dim custom As New CustomDrawObjectEventArgs(cell, bounds, g, drawDefault)
                RaiseEvent CustomDrawDayViewAllDayArea(Me, custom)
                If Not custom.Handled Then drawDefault()
            Next
            For Each apt As Appointment In GetVisibleAppointments()
                y += Font.Height + 2
                Dim info As New Drawing.AppointmentViewInfo(apt) With {.Bounds = New Rectangle(6, CInt(y), Width - 12, Font.Height)}
                info.Appearance.BackColor = If(apt Is SelectedAppointment, SystemColors.Highlight, BackColor)
                RaiseEvent AppointmentViewInfoCustomizing(Me, New AppointmentViewInfoCustomizingEventArgs(info))
                Dim g As Graphics = e.Graphics
                Dim drawBackground As Action = Sub() g.FillRectangle(New SolidBrush(info.Appearance.BackColor), info.Bounds)
                Dim custom As New CustomDrawObjectEventArgs(info, info.Bounds, g, drawBackground)
                RaiseEvent CustomDrawAppointmentBackground(Me, custom)
                If Not custom.Handled Then drawBackground()
                Dim x As Single = 8
                Dim images As New AppointmentImagesEventArgs(apt)
                RaiseEvent InitAppointmentImages(Me, images)
                For Each picture As Image In images.ImageInfoList.Select(Function(i) images.ImageInfoList.GetImage(i)).Where(Function(i) i IsNot Nothing)
                    g.DrawImage(picture, x, y, Font.Height, Font.Height)
                    x += Font.Height + 2
                Next
                g.DrawString(DisplayText(apt), Font, If(apt Is SelectedAppointment, SystemBrushes.HighlightText, SystemBrushes.WindowText), x, y)
            Next
        End Sub
    End Class
End Namespace
