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
        LabelItems
        StatusItems
        DefaultMenu
        AppointmentMenu
        ' The program reaches the status and label submenus by these numbers.
        StatusSubMenu = 17
        LabelSubMenu = 18
    End Enum

    Public Class SchedulerMenuItem
        Inherits DXMenuItem

        Public Property Id As SchedulerMenuItemId

        Public Sub New(ByVal caption As String, ByVal id As SchedulerMenuItemId)
            MyBase.New(caption)
            Me.Id = id
        End Sub

        Friend Sub New(ByVal caption As String, ByVal id As SchedulerMenuItemId, ByVal click As Action)
            Me.New(caption, id)
            AddHandler Me.Click, Sub(s, e) click()
        End Sub
    End Class

    ' The scheduler's popup menu: its items, found and removed by id.
    Public Class SchedulerPopupMenu
        Inherits DXPopupMenu

        Public Property Id As SchedulerMenuItemId

        Public Function GetMenuItemById(ByVal id As SchedulerMenuItemId) As DXMenuItem
            Return Items.OfType(Of SchedulerMenuItem)().FirstOrDefault(Function(i) i.Id = id)
        End Function

        ''' <summary>
        ''' The recursive argument is ignored in this stub, so only the menu's direct submenus are
        ''' searched. In DevExpress, passing True also searches submenus nested deeper.
        ''' </summary>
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

Namespace DevExpress.XtraScheduler
    Public Class AppointmentDragEventArgs
        Inherits EventArgs

        Public Sub New(ByVal source As Appointment, ByVal edited As Appointment)
            SourceAppointment = source
            EditedAppointment = edited
        End Sub

        Public ReadOnly Property SourceAppointment As Appointment
        Public ReadOnly Property EditedAppointment As Appointment
        Public Property Allow As Boolean = True
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub AppointmentDragEventHandler(ByVal sender As Object, ByVal e As AppointmentDragEventArgs)

    Public Class AppointmentResizeEventArgs
        Inherits AppointmentDragEventArgs

        Public Sub New(ByVal source As Appointment, ByVal edited As Appointment)
            MyBase.New(source, edited)
        End Sub
    End Class

    Public Delegate Sub AppointmentResizeEventHandler(ByVal sender As Object, ByVal e As AppointmentResizeEventArgs)

    Public Class CustomDrawObjectEventArgs
        Inherits EventArgs

        Public Sub New(ByVal objectInfo As Object, ByVal bounds As Rectangle, ByVal graphics As Graphics, ByVal drawDefault As Action)
            Me.ObjectInfo = objectInfo
            Me.Bounds = bounds
            Me.Graphics = graphics
            Cache = New Drawing.GraphicsCache(graphics)
            _drawDefault = drawDefault
        End Sub

        Private ReadOnly _drawDefault As Action
        Public ReadOnly Property ObjectInfo As Object
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As Drawing.GraphicsCache
        Public Property Handled As Boolean

        Public Sub DrawDefault()
            _drawDefault()
        End Sub
    End Class

    Public Delegate Sub CustomDrawObjectEventHandler(ByVal sender As Object, ByVal e As CustomDrawObjectEventArgs)

    Public Class TimeOfDayInterval
        Public Sub New(ByVal start As TimeSpan, ByVal [end] As TimeSpan)
            Me.Start = start
            Me.End = [end]
        End Sub

        Public Property Start As TimeSpan
        Public Property [End] As TimeSpan
    End Class

    Public Class QueryWorkTimeEventArgs
        Inherits TimeIntervalEventArgs

        Public Sub New(ByVal interval As TimeInterval, ByVal resource As Resource)
            MyBase.New(interval)
            Me.Resource = resource
        End Sub

        Public ReadOnly Property Resource As Resource
        Public ReadOnly Property WorkTimes As New List(Of TimeOfDayInterval)()
    End Class

    Public Delegate Sub QueryWorkTimeEventHandler(ByVal sender As Object, ByVal e As QueryWorkTimeEventArgs)

    Public Class DateNavigatorQueryActiveViewTypeEventArgs
        Inherits EventArgs

        Public Property OldViewType As SchedulerViewType
        Public Property NewViewType As SchedulerViewType
    End Class

    Public Delegate Sub DateNavigatorQueryActiveViewTypeHandler(ByVal sender As Object, ByVal e As DateNavigatorQueryActiveViewTypeEventArgs)

    Public Class AppointmentImagesEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(ByVal apt As Appointment)
            MyBase.New(apt)
        End Sub

        Public ReadOnly Property ImageInfoList As New Drawing.AppointmentImageInfoCollection()
    End Class

    Public Delegate Sub AppointmentImagesEventHandler(ByVal sender As Object, ByVal e As AppointmentImagesEventArgs)

    Public Class AppointmentViewInfoCustomizingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal viewInfo As Drawing.AppointmentViewInfo)
            Me.ViewInfo = viewInfo
        End Sub

        Public ReadOnly Property ViewInfo As Drawing.AppointmentViewInfo
    End Class

    Public Delegate Sub AppointmentViewInfoCustomizingEventHandler(ByVal sender As Object, ByVal e As AppointmentViewInfoCustomizingEventArgs)
End Namespace
