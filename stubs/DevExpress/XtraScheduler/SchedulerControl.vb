' Stand-in for DevExpress.XtraScheduler.SchedulerControl, a renderer: it shows the appointments its storage holds for
' the day at Start, one line each ("09:00-09:30  Subject"), and raises the events the program handles.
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

        Private _storage As SchedulerStorage
        Private _start As Date = Date.Today

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Window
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
                _start = value.Date
                Invalidate()
            End Set
        End Property

        Public Property ActiveViewType As SchedulerViewType

        Public Sub RefreshData()
            Invalidate()
        End Sub

        ' The day's appointments, earliest first, as the lines the control shows.
        Public Function GetDisplayLines() As String()
            If _storage Is Nothing Then Return New String() {}
            Return _storage.GetAppointments(_start, _start.AddDays(1)).OrderBy(Function(a) a.Start) _
                .Select(Function(a) String.Format("{0:HH:mm}-{1:HH:mm}  {2}", a.Start, a.End, a.Subject)).ToArray()
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y As Single = 2
            e.Graphics.DrawString(_start.ToLongDateString(), Font, SystemBrushes.ControlText, 2, y)
            For Each line As String In GetDisplayLines()
                y += Font.Height + 2
                e.Graphics.DrawString(line, Font, SystemBrushes.WindowText, 8, y)
            Next
        End Sub
    End Class
End Namespace
