' Stand-in for DevExpress.XtraScheduler.SchedulerControl, a renderer: it shows the day at Start, whatever the view, as
' a date line, a caption line with one column a visible resource, the all-day line (in a day view that shows it) and
' one row a time-scale step (the mouse wheel scrolls them), each row split into the columns' time cells. Work time
' comes from QueryWorkTime; cells and appointments are drawn through the CustomDraw events, an appointment as a box
' over its time with the text InitAppointmentDisplayText gives. A click selects a cell (a drag, several), and that is
' the selected interval and resource a new appointment takes; a double-click raises EditAppointmentFormShowing (for a
' new one once AllowAppointmentCreate allows it). An appointment dragged to another cell moves there, its bottom edge
' dragged resizes it, as the Allow events, the conflicts check and AppointmentDrop or AppointmentResized allow. Delete
' asks AllowAppointmentDelete before removing it, and a right-click raises PopupMenuShowing before showing the menu.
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
        ''' <summary>
        ''' Grouping is ignored in this stub: it always lays out one column for each visible
        ''' resource, whatever GroupType holds. In the library, SchedulerGroupType.None shows no
        ''' resource columns and puts all appointments together.
        ''' </summary>
        Public Property GroupType As SchedulerGroupType
        ''' <summary>
        ''' In this stub the controller is only stored and no tooltips are shown through it. In the
        ''' library, the tooltip controller shows hints for appointments.
        ''' </summary>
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

        ' The cells the user selected, with their resource; none yet: the first time-scale cell of the work time on the
        ' day shown (today: the first cell not yet begun, if later).
        Private _selection As TimeInterval
        Friend SelectedCellResource As Resource

        Public ReadOnly Property SelectedInterval As TimeInterval
            Get
                If _selection IsNot Nothing Then Return _selection
                Dim step1 As Long = Scale.Ticks
                Dim first As Date = _start + TimeView.WorkTime.Start
                If _start = Date.Today AndAlso first < Date.Now Then first = _start.AddTicks(((Date.Now - _start).Ticks \ step1) * step1 + step1)
                Return New TimeInterval(first, Scale)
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

        ' The style's pages on A4 paper with inch margins, in the printing stand-in's preview, which needs no printer.
        Public Sub ShowPrintPreview(ByVal style As Printing.SchedulerPrintStyle)
            ' This stub uses a fixed A4 page and fixed margins. The library's print preview takes
            ' its page settings from its printing system.
            XtraPrinting.PagePreview.ShowDialog(If(FindForm()?.Text, ""), New Size(827, 1169), New Global.System.Drawing.Printing.Margins(100, 100, 100, 100), style.PagePrinter(Me),
                Sub()
                    Using document = style.CreateDocument(Me), dialog As New PrintDialog() With {.Document = document, .UseEXDialog = True}
                        If dialog.ShowDialog() = DialogResult.OK Then document.Print()
                    End Using
                End Sub)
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
                _selection = Nothing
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

        Private ReadOnly Property State As Services.SchedulerStateService
            Get
                Return DirectCast(Services.SchedulerState, Services.SchedulerStateService)
            End Get
        End Property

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
            ' Only the one day at Start is searched, whatever the active view. In the library, the
            ' visible appointments cover the active view's whole visible interval, such as a week
            ' in the week view.
            Return _storage.GetAppointments(_start, _start.AddDays(1)).Where(Function(a) IsResourceVisible(a.ResourceId)).OrderBy(Function(a) a.Start).ToArray()
        End Function

        Private Function IsResourceVisible(ByVal id As Object) As Boolean
            Dim r As Resource = _storage.Resources.GetResourceById(id)
            Return r Is Nothing OrElse (r.Visible AndAlso Not _storage.IsFilteredOut(r))
        End Function

#Region "Layout"
        Private Const RulerWidth As Integer = 48

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        ' The view whose time scale, work time and all-day area the rows follow (the day view's, for the other views).
        Private ReadOnly Property TimeView As DayView
            Get
                Return If(TryCast(ActiveView, DayView), DayView)
            End Get
        End Property

        Private ReadOnly Property ShowsAllDayArea As Boolean
            Get
                Return TypeOf ActiveView Is DayView AndAlso TimeView.ShowAllDayArea
            End Get
        End Property

        ' One column a visible resource (one for Resource.Empty when there are none).
        Friend Function Columns() As Resource()
            Dim shown As Resource() = If(_storage Is Nothing, New Resource() {}, _storage.Resources.Items.Where(Function(r) r.Visible AndAlso Not _storage.IsFilteredOut(r)).ToArray())
            Return If(shown.Length = 0, New Resource() {Resource.Empty}, shown)
        End Function

        Private Function ColumnBounds(ByVal index As Integer, ByVal count As Integer, ByVal top As Integer, ByVal height As Integer) As Rectangle
            Dim width As Integer = Math.Max(1, (Me.Width - RulerWidth) \ count)
            Return New Rectangle(RulerWidth + index * width, top, width, height)
        End Function

        ' The rows' span: the work time when only that shows, else the whole day.
        Private Function RowSpan() As TimeOfDayInterval
            Return If(TimeView.ShowWorkTimeOnly, TimeView.WorkTime, New TimeOfDayInterval(TimeSpan.Zero, TimeSpan.FromDays(1)))
        End Function

        Private ReadOnly Property Scale As TimeSpan
            Get
                Return If(TimeView.TimeScale > TimeSpan.Zero, TimeView.TimeScale, TimeSpan.FromMinutes(30))
            End Get
        End Property

        Private ReadOnly Property FirstRowTop As Integer
            Get
                Return RowHeight * If(ShowsAllDayArea, 3, 2)
            End Get
        End Property

        ' The time of the top row shown: the work time's start until the wheel scrolls, kept within the rows' span.
        Private _topTime As TimeSpan?

        Private Function TopTime() As TimeSpan
            Dim span As TimeOfDayInterval = RowSpan()
            Dim rows As Integer = Math.Max(1, (Height - FirstRowTop) \ RowHeight)
            Dim top As TimeSpan = If(_topTime, TimeView.WorkTime.Start)
            If top > span.End - TimeSpan.FromTicks(Scale.Ticks * rows) Then top = span.End - TimeSpan.FromTicks(Scale.Ticks * rows)
            If top < span.Start Then top = span.Start
            Return span.Start + TimeSpan.FromTicks(((top - span.Start).Ticks \ Scale.Ticks) * Scale.Ticks)
        End Function

        ' The work times QueryWorkTime gives for a resource's day (none given: the view's work time).
        Private Function WorkTimes(ByVal r As Resource) As List(Of TimeOfDayInterval)
            Dim e As New QueryWorkTimeEventArgs(New TimeInterval(_start, TimeSpan.FromDays(1)), r)
            RaiseEvent QueryWorkTime(Me, e)
            If e.WorkTimes.Count = 0 Then e.WorkTimes.Add(TimeView.WorkTime)
            Return e.WorkTimes
        End Function

        ' The all-day cell and time cells shown, column by column.
        Friend Function Cells() As List(Of Drawing.SchedulerViewCellBase)
            Dim result As New List(Of Drawing.SchedulerViewCellBase)()
            Dim cols As Resource() = Columns(), rowH As Integer = RowHeight, span As TimeOfDayInterval = RowSpan()
            For i As Integer = 0 To cols.Length - 1
                Dim r As Resource = cols(i)
                If ShowsAllDayArea Then result.Add(New Drawing.AllDayAreaCell() With {.Resource = r, .Interval = New TimeInterval(_start, TimeSpan.FromDays(1)), .Bounds = ColumnBounds(i, cols.Length, rowH * 2, rowH)})
                Dim work As List(Of TimeOfDayInterval) = WorkTimes(r)
                Dim t As TimeSpan = TopTime(), y As Integer = FirstRowTop
                While t < span.End AndAlso y < Height
                    Dim cellTime As TimeSpan = t
                    result.Add(New Drawing.TimeCell() With {.Resource = r, .Interval = New TimeInterval(_start + t, Scale), .Bounds = ColumnBounds(i, cols.Length, y, rowH),
                        .IsWorkTime = work.Any(Function(w) cellTime >= w.Start AndAlso cellTime + Scale <= w.End)})
                    t += Scale
                    y += rowH
                End While
            Next
            For Each cell As Drawing.SchedulerViewCellBase In result
                cell.ContentBounds = cell.Bounds
                cell.Selected = SelectedAppointment Is Nothing AndAlso Object.Equals(cell.Resource.Id, If(SelectedCellResource, cols(0)).Id) AndAlso _selection IsNot Nothing AndAlso
                    cell.Interval.Start >= _selection.Start AndAlso cell.Interval.End <= _selection.End AndAlso (TypeOf cell Is Drawing.AllDayAreaCell) = _selectionAllDay
                cell.Appearance.BackColor = If(TypeOf cell Is Drawing.TimeCell AndAlso Not DirectCast(cell, Drawing.TimeCell).IsWorkTime, Color.FromArgb(255, 244, 188), BackColor)
                cell.Appearance.Font = Font
            Next
            Return result
        End Function

        ' Each visible appointment's box: over its time in its resource's column (all-day ones in the all-day line), side
        ' by side with those it overlaps.
        Friend Function AppointmentBoxes() As List(Of Drawing.AppointmentViewInfo)
            Dim result As New List(Of Drawing.AppointmentViewInfo)()
            Dim cols As Resource() = Columns(), rowH As Integer = RowHeight
            Dim top As Date = _start + TopTime()
            For i As Integer = 0 To cols.Length - 1
                Dim column As Resource = cols(i)
                Dim mine As Appointment() = GetVisibleAppointments().Where(Function(a) Object.Equals(a.ResourceId, column.Id) OrElse (i = 0 AndAlso Not cols.Any(Function(c) Object.Equals(c.Id, a.ResourceId)))).ToArray()
                Dim lanes As New List(Of Date)(), placed As New List(Of Tuple(Of Appointment, Integer))()
                For Each apt As Appointment In mine
                    Dim lane As Integer = lanes.FindIndex(Function(lastEnd) lastEnd <= apt.Start)
                    If lane < 0 Then
                        lanes.Add(apt.End)
                        lane = lanes.Count - 1
                    Else
                        lanes(lane) = apt.End
                    End If
                    placed.Add(Tuple.Create(apt, lane))
                Next
                Dim colBounds As Rectangle = ColumnBounds(i, cols.Length, 0, 0)
                Dim laneWidth As Integer = Math.Max(1, (colBounds.Width - 8) \ Math.Max(1, lanes.Count))
                For Each p As Tuple(Of Appointment, Integer) In placed
                    Dim apt As Appointment = p.Item1, bounds As Rectangle
                    Dim x As Integer = colBounds.X + 2 + p.Item2 * laneWidth
                    If apt.AllDay OrElse apt.Duration >= TimeSpan.FromDays(1) Then
                        If Not ShowsAllDayArea Then Continue For
                        bounds = New Rectangle(x, rowH * 2 + 1, laneWidth - 2, rowH - 2)
                    Else
                        Dim y1 As Integer = FirstRowTop + CInt(Math.Floor((apt.Start - top).Ticks / Scale.Ticks * rowH))
                        Dim y2 As Integer = FirstRowTop + CInt(Math.Ceiling((apt.End - top).Ticks / Scale.Ticks * rowH))
                        y1 = Math.Max(y1, FirstRowTop)
                        If y2 <= y1 Then y2 = y1 + rowH
                        If y1 >= Height Then Continue For
                        bounds = New Rectangle(x, y1, laneWidth - 2, y2 - y1 - 1)
                    End If
                    Dim info As New Drawing.AppointmentViewInfo(apt) With {.Bounds = bounds}
                    Dim label As AppointmentLabel = _storage.Appointments.Labels.GetById(apt.LabelId)
                    info.Appearance.BackColor = If(label Is Nothing OrElse label.Color.IsEmpty, Color.FromArgb(220, 232, 250), label.Color)
                    result.Add(info)
                Next
            Next
            Return result
        End Function

        ' What lies under a point: the date and caption lines, an appointment (its bottom edge: resizing), an all-day cell
        ' or a time cell.
        Friend Function HitAt(ByVal pt As Point, ByVal layoutOnly As Boolean) As SchedulerHitInfo
            If pt.Y < RowHeight * 2 Then Return New SchedulerHitInfo(SchedulerHitTest.HeaderCaption, Nothing, pt)
            If Not layoutOnly Then
                For Each box As Drawing.AppointmentViewInfo In AppointmentBoxes()
                    If box.Bounds.Contains(pt) Then Return New SchedulerHitInfo(If(pt.Y >= box.Bounds.Bottom - 3 AndAlso Not box.Appointment.AllDay, SchedulerHitTest.AppointmentBottomResize, SchedulerHitTest.AppointmentContent), box, pt)
                Next
            End If
            Dim cell As Drawing.SchedulerViewCellBase = Cells().FirstOrDefault(Function(c) c.Bounds.Contains(pt))
            If cell Is Nothing Then Return New SchedulerHitInfo(SchedulerHitTest.None, Nothing, pt)
            Return New SchedulerHitInfo(If(TypeOf cell Is Drawing.AllDayAreaCell, SchedulerHitTest.DayViewAllDayArea, SchedulerHitTest.Cell), cell, pt)
        End Function
#End Region

#Region "Mouse and keys"
        Private _selectionAllDay As Boolean
        Private _anchor As Drawing.SchedulerViewCellBase
        Private _pressed As SchedulerHitInfo
        Private _dragging As Boolean
        Private _dropCell As Drawing.SchedulerViewCellBase

        ' Selects the cells from the anchor to this one, in the anchor's column.
        Private Sub SelectCells(ByVal cell As Drawing.SchedulerViewCellBase)
            If _anchor Is Nothing OrElse Not Object.Equals(cell.Resource.Id, _anchor.Resource.Id) OrElse TypeOf cell IsNot Drawing.TimeCell OrElse TypeOf _anchor IsNot Drawing.TimeCell Then _anchor = cell
            Dim first As Date = If(cell.Interval.Start < _anchor.Interval.Start, cell.Interval.Start, _anchor.Interval.Start)
            Dim last As Date = If(cell.Interval.End > _anchor.Interval.End, cell.Interval.End, _anchor.Interval.End)
            _selection = New TimeInterval(first, last)
            _selectionAllDay = TypeOf cell Is Drawing.AllDayAreaCell
            SelectedCellResource = cell.Resource
        End Sub

        ' Raises the Allow event of an operation (the customization options refusing it first).
        Private Function Allowed(ByVal used As UsedAppointmentType, ByVal raise As Action(Of AppointmentOperationEventArgs), ByVal apt As Appointment) As Boolean
            If used = UsedAppointmentType.None Then Return False
            Dim args As New AppointmentOperationEventArgs(apt)
            raise(args)
            Return args.Allow
        End Function

        ' Delete asks AllowAppointmentDelete before the storage removes the selected appointment.
        Private Sub DeleteSelected()
            Dim apt As Appointment = Series(SelectedAppointment)
            If apt Is Nothing OrElse Not Allowed(OptionsCustomization.AllowAppointmentDelete, Sub(a) RaiseEvent AllowAppointmentDelete(Me, a), apt) Then Return
            _storage.Appointments.Remove(apt)
            SelectedAppointment = Nothing
            Invalidate()
        End Sub

        ' Under the Custom mode the AllowAppointmentConflicts handler decides which overlaps with the resource's other
        ' appointments count; Forbidden refuses any.
        Private Function ConflictsAllowed(ByVal apt As Appointment, ByVal edited As Appointment) As Boolean
            Dim mode As AppointmentConflictsMode = OptionsCustomization.AllowAppointmentConflicts
            If mode = AppointmentConflictsMode.Allowed Then Return True
            Dim conflicts As New AppointmentBaseCollection()
            conflicts.AddRange(_storage.Appointments.Items.Where(Function(a) a IsNot apt AndAlso Object.Equals(a.ResourceId, edited.ResourceId) AndAlso a.Start < edited.End AndAlso a.End > edited.Start))
            If mode = AppointmentConflictsMode.Custom Then RaiseEvent AllowAppointmentConflicts(Me, New AppointmentConflictEventArgs(edited, conflicts))
            Return conflicts.Count = 0
        End Function

        ' A dragged appointment moves to the cell it is dropped on (keeping its length; another column gives it that
        ' column's resource); a resized one ends with the cell. The appointment takes the change once the program allows it.
        Private Sub Drop(ByVal apt As Appointment, ByVal resize As Boolean, ByVal cell As Drawing.SchedulerViewCellBase)
            Dim edited As Appointment = apt.Copy()
            If resize Then
                edited.End = If(cell.Interval.End > apt.Start, cell.Interval.End, apt.Start + Scale)
            Else
                If TypeOf cell Is Drawing.TimeCell Then
                    edited.Start = cell.Interval.Start
                    edited.End = cell.Interval.Start + apt.Duration
                End If
                If cell.Resource IsNot Resource.Empty AndAlso Not Object.Equals(cell.Resource.Id, apt.ResourceId) Then
                    If Not Allowed(OptionsCustomization.AllowAppointmentDragBetweenResources, Sub(a) RaiseEvent AllowAppointmentDragBetweenResources(Me, a), apt) Then Return
                    edited.ResourceId = cell.Resource.Id
                End If
            End If
            If edited.Start = apt.Start AndAlso edited.End = apt.End AndAlso Object.Equals(edited.ResourceId, apt.ResourceId) Then Return
            If Not ConflictsAllowed(apt, edited) Then Return
            Dim args As AppointmentDragEventArgs
            If resize Then
                args = New AppointmentResizeEventArgs(apt, edited)
                RaiseEvent AppointmentResized(Me, DirectCast(args, AppointmentResizeEventArgs))
            Else
                args = New AppointmentDragEventArgs(apt, edited)
                RaiseEvent AppointmentDrop(Me, args)
            End If
            If Not args.Allow OrElse args.Handled Then Return
            apt.Change(Sub()
                           apt.Start = edited.Start
                           apt.End = edited.End
                           apt.ResourceId = edited.ResourceId
                       End Sub)
        End Sub

        ' An occurrence is opened, deleted and labelled as its series (no changed occurrences are kept), and not dragged.
        Private Shared Function Series(ByVal apt As Appointment) As Appointment
            Return If(apt IsNot Nothing AndAlso apt.IsOccurrence AndAlso apt.RecurrencePattern IsNot Nothing, apt.RecurrencePattern, apt)
        End Function

        ' Raises EditAppointmentFormShowing; the program shows its own form and sets Handled.
        Public Sub ShowEditAppointmentForm(ByVal apt As Appointment, Optional ByVal [readOnly] As Boolean = False)
            ' This stub only raises the event and never opens a form of its own. The library shows
            ' its built-in appointment form when no handler sets Handled.
            RaiseEvent EditAppointmentFormShowing(Me, New AppointmentFormEventArgs(apt) With {.ReadOnly = [readOnly]})
            Invalidate()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            _pressed = Nothing
            Dim hit As SchedulerHitInfo = HitAt(PointToClient(MousePosition), False)
            Dim box As Drawing.AppointmentViewInfo = TryCast(hit.ViewInfo, Drawing.AppointmentViewInfo)
            If box IsNot Nothing Then
                ShowEditAppointmentForm(Series(box.Appointment))
            ElseIf TypeOf hit.ViewInfo Is Drawing.SchedulerViewCellBase Then
                CreateAppointment(_selectionAllDay, False)
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Delete Then DeleteSelected()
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

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            _topTime = TopTime() + TimeSpan.FromTicks(Scale.Ticks * 3 * -Math.Sign(e.Delta))
            _topTime = TopTime()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim hit As SchedulerHitInfo = HitAt(e.Location, False)
            Dim box As Drawing.AppointmentViewInfo = TryCast(hit.ViewInfo, Drawing.AppointmentViewInfo)
            SelectedAppointment = If(box Is Nothing, Nothing, box.Appointment)
            If box IsNot Nothing Then _selection = Nothing
            Dim cell As Drawing.SchedulerViewCellBase = TryCast(hit.ViewInfo, Drawing.SchedulerViewCellBase)
            If cell IsNot Nothing AndAlso Not (e.Button = MouseButtons.Right AndAlso cell.Selected) Then
                _anchor = Nothing
                SelectCells(cell)
            End If
            _pressed = If(e.Button = MouseButtons.Left, hit, Nothing)
            _dragging = False
            Invalidate()
            If e.Button = MouseButtons.Right Then ShowMenu(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _pressed Is Nothing OrElse e.Button <> MouseButtons.Left Then
                Cursor = If(HitAt(e.Location, False).HitTest = SchedulerHitTest.AppointmentBottomResize, Cursors.SizeNS, Cursors.Default)
                Return
            End If
            Dim box As Drawing.AppointmentViewInfo = TryCast(_pressed.ViewInfo, Drawing.AppointmentViewInfo)
            Dim cell As Drawing.SchedulerViewCellBase = TryCast(HitAt(e.Location, True).ViewInfo, Drawing.SchedulerViewCellBase)
            If box Is Nothing Then
                If cell IsNot Nothing AndAlso _anchor IsNot Nothing Then SelectCells(cell)
            ElseIf Not _dragging Then
                If Math.Abs(e.Y - _pressed.HitPoint.Y) + Math.Abs(e.X - _pressed.HitPoint.X) < 5 Then Return
                Dim resize As Boolean = _pressed.HitTest = SchedulerHitTest.AppointmentBottomResize
                _dragging = Not box.Appointment.IsOccurrence AndAlso If(resize, Allowed(OptionsCustomization.AllowAppointmentResize, Sub(a) RaiseEvent AllowAppointmentResize(Me, a), box.Appointment),
                                       Allowed(OptionsCustomization.AllowAppointmentDrag, Sub(a) RaiseEvent AllowAppointmentDrag(Me, a), box.Appointment))
                If Not _dragging Then _pressed = Nothing
                State.Dragged = _dragging AndAlso Not resize
                State.Resized = _dragging AndAlso resize
            Else
                _dropCell = cell
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim pressed As SchedulerHitInfo = _pressed, cell As Drawing.SchedulerViewCellBase = _dropCell
            Dim dropped As Boolean = _dragging AndAlso cell IsNot Nothing
            _pressed = Nothing
            _dragging = False
            _dropCell = Nothing
            State.Dragged = False
            State.Resized = False
            If dropped Then Drop(DirectCast(pressed.ViewInfo, Drawing.AppointmentViewInfo).Appointment, pressed.HitTest = SchedulerHitTest.AppointmentBottomResize, cell)
            Invalidate()
        End Sub

        ' The scheduler's menu (an appointment's: delete, its label and status; else: a new appointment), shown once
        ' PopupMenuShowing has changed it. It counts as open (IsPopupMenuOpened) until what its item runs is done.
        Private Sub ShowMenu(ByVal location As Point)
            ' The menus here carry only the items added below. The library's default menus hold
            ' more, such as Open on an appointment's menu.
            Dim menu As New SchedulerPopupMenu()
            Dim apt As Appointment = Series(SelectedAppointment)
            If apt Is Nothing Then
                menu.Id = SchedulerMenuItemId.DefaultMenu
                menu.Items.Add(New SchedulerMenuItem("New Appointment", SchedulerMenuItemId.NewAppointment, Sub() CreateAppointment(_selectionAllDay, False)))
            Else
                menu.Id = SchedulerMenuItemId.AppointmentMenu
                menu.Items.Add(New SchedulerMenuItem("Delete", SchedulerMenuItemId.DeleteAppointment, Sub() DeleteSelected()))
                menu.Items.Add(ChoiceMenu("Label As", SchedulerMenuItemId.LabelSubMenu, _storage.Appointments.Labels, apt.LabelId, Sub(i) apt.LabelId = i))
                menu.Items.Add(ChoiceMenu("Show Time As", SchedulerMenuItemId.StatusSubMenu, _storage.Appointments.Statuses, apt.StatusId, Sub(i) apt.StatusId = i))
            End If
            RaiseEvent PopupMenuShowing(Me, New PopupMenuShowingEventArgs(menu))
            Dim strip As New ContextMenuStrip()
            For Each child As DevExpress.Utils.Menu.DXMenuItem In menu.Items
                If child.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator())
                strip.Items.Add(child.ToMenuItem())
            Next
            State.PopupMenuOpened = True
            AddHandler strip.Closed, Sub() BeginInvoke(New MethodInvoker(Sub() State.PopupMenuOpened = False))
            strip.Show(Me, location)
        End Sub

        ' A submenu of the storage's labels or statuses, the appointment's own checked; picking one sets it.
        Private Function ChoiceMenu(ByVal caption As String, ByVal id As SchedulerMenuItemId, ByVal choices As IEnumerable(Of UserInterfaceObject), ByVal current As Integer, ByVal pick As Action(Of Integer)) As SchedulerPopupMenu
            Dim menu As New SchedulerPopupMenu() With {.Caption = caption, .Id = id}
            For Each choice As UserInterfaceObject In choices
                Dim index As Integer = menu.Items.Count
                Dim item As New DevExpress.Utils.Menu.DXMenuCheckItem(choice.MenuCaption, index = current)
                AddHandler item.Click, Sub(s, e)
                                           pick(index)
                                           Invalidate()
                                       End Sub
                menu.Items.Add(item)
            Next
            Return menu
        End Function
#End Region

        Public Sub RefreshData()
            Invalidate()
        End Sub

        Private Function DisplayText(ByVal apt As Appointment) As String
            Dim e As New AppointmentDisplayTextEventArgs(apt, apt.Subject) With {.Description = apt.Description}
            RaiseEvent InitAppointmentDisplayText(Me, e)
            Return String.Format("{0:HH:mm}-{1:HH:mm}  {2}", apt.Start, apt.End, e.Text)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics, rowH As Integer = RowHeight
            g.DrawString(_start.ToLongDateString(), Font, SystemBrushes.ControlText, 2, 2)
            Dim cols As Resource() = Columns()
            For i As Integer = 0 To cols.Length - 1
                Dim header As Rectangle = ColumnBounds(i, cols.Length, rowH, rowH)
                g.FillRectangle(SystemBrushes.Control, header)
                g.DrawRectangle(SystemPens.ControlDark, header)
                g.DrawString(cols(i).Caption, Font, SystemBrushes.ControlText, header.X + 4, header.Y + 2)
            Next
            For Each cell As Drawing.SchedulerViewCellBase In Cells()
                cell.Cache = New Drawing.GraphicsCache(g)
                Dim bounds As Rectangle = cell.Bounds
                Dim drawDefault As Action = Sub()
                                                g.FillRectangle(If(cell.Selected, SystemBrushes.Highlight, New SolidBrush(cell.Appearance.BackColor)), bounds)
                                                g.DrawRectangle(SystemPens.ControlLight, bounds)
                                            End Sub
                Dim custom As New CustomDrawObjectEventArgs(cell, bounds, g, drawDefault)
                If TypeOf cell Is Drawing.AllDayAreaCell Then RaiseEvent CustomDrawDayViewAllDayArea(Me, custom) Else RaiseEvent CustomDrawTimeCell(Me, custom)
                If Not custom.Handled Then drawDefault()
                If TypeOf cell Is Drawing.TimeCell AndAlso Object.Equals(cell.Resource.Id, cols(0).Id) Then
                    Dim t As Date = cell.Interval.Start
                    If t.Minute = 0 OrElse TimeView.TimeRulers.Count = 0 OrElse TimeView.TimeRulers(0).ShowMinutes Then g.DrawString(t.ToString("HH:mm"), Font, SystemBrushes.ControlText, 2, bounds.Y + 1)
                End If
            Next
            For Each info As Drawing.AppointmentViewInfo In AppointmentBoxes()
                Dim apt As Appointment = info.Appointment
                RaiseEvent AppointmentViewInfoCustomizing(Me, New AppointmentViewInfoCustomizingEventArgs(info))
                Dim bounds As Rectangle = info.Bounds
                Dim drawBackground As Action = Sub() g.FillRectangle(New SolidBrush(info.Appearance.BackColor), bounds)
                Dim custom As New CustomDrawObjectEventArgs(info, bounds, g, drawBackground)
                RaiseEvent CustomDrawAppointmentBackground(Me, custom)
                If Not custom.Handled Then drawBackground()
                Dim status As AppointmentStatus = _storage.Appointments.Statuses.GetById(apt.StatusId)
                If status IsNot Nothing AndAlso Not status.Color.IsEmpty Then g.FillRectangle(New SolidBrush(status.Color), bounds.X, bounds.Y, 5, bounds.Height)
                g.DrawRectangle(If(apt Is SelectedAppointment, New Pen(SystemColors.Highlight, 2), SystemPens.ControlDarkDark), bounds)
                Dim x As Single = bounds.X + 7
                Dim images As New AppointmentImagesEventArgs(apt)
                RaiseEvent InitAppointmentImages(Me, images)
                For Each picture As Image In images.ImageInfoList.Select(Function(i) images.ImageInfoList.GetImage(i)).Where(Function(i) i IsNot Nothing)
                    g.DrawImage(picture, x, bounds.Y + 1, Font.Height, Font.Height)
                    x += Font.Height + 2
                Next
                g.DrawString(DisplayText(apt), Font, SystemBrushes.WindowText, New RectangleF(x, bounds.Y + 1, Math.Max(1, bounds.Right - x), bounds.Height))
            Next
            If _dropCell IsNot Nothing Then
                Using pen As New Pen(SystemColors.Highlight, 2) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    g.DrawRectangle(pen, _dropCell.Bounds)
                End Using
            End If
        End Sub
    End Class
End Namespace
