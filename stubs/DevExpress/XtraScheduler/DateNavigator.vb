' Stand-in for DevExpress.XtraScheduler.DateNavigator: a Windows Forms MonthCalendar; picking a date moves the linked
' scheduler to it and raises EditDateModified, and the calendar follows the scheduler when it moves.
Imports System.Windows.Forms

Namespace DevExpress.XtraScheduler
    Public Class DateNavigator
        Inherits MonthCalendar
        Implements System.ComponentModel.ISupportInitialize

        Public Event EditDateModified As EventHandler

        Private _control As SchedulerControl

        ' The navigator shows the scheduler's day and follows it when it moves.
        Public Property SchedulerControl As SchedulerControl
            Get
                Return _control
            End Get
            Set(ByVal value As SchedulerControl)
                If _control IsNot Nothing Then RemoveHandler _control.VisibleIntervalChanged, AddressOf OnVisibleIntervalChanged
                _control = value
                If _control Is Nothing Then Return
                AddHandler _control.VisibleIntervalChanged, AddressOf OnVisibleIntervalChanged
                OnVisibleIntervalChanged(_control, EventArgs.Empty)
            End Set
        End Property

        Private _following As Boolean

        ' Following the scheduler is no edit of the user's, so it raises no EditDateModified.
        Private Sub OnVisibleIntervalChanged(ByVal sender As Object, ByVal e As EventArgs)
            If SelectionStart.Date = _control.Start Then Return
            _following = True
            SetDate(_control.Start)
            _following = False
        End Sub
        Public Property HotDate As Date?
        Public ReadOnly Property TodayButton As New Button() With {.Text = "Today"}

        Public Sub New()
            ' Mono's calendar draws no day whose line is taller than the cell it lays out for it, which the default font's
            ' 8.25pt gives under DejaVu Sans; at 8pt the days show.
            Font = New System.Drawing.Font(Font.FontFamily, 8)
            MaxSelectionCount = 1
            AddHandler TodayButton.Click, Sub(s, e) DateTime = Date.Today
        End Sub

        Public Property DateTime As Date
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Date)
                SetDate(If(value < MinDate, MinDate, value))
            End Set
        End Property

        Public Property Multiselect As Boolean
            Get
                Return MaxSelectionCount > 1
            End Get
            Set(ByVal value As Boolean)
                MaxSelectionCount = If(value, 42, 1)
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnDateChanged(ByVal e As DateRangeEventArgs)
            MyBase.OnDateChanged(e)
            If _following Then Return
            If SchedulerControl IsNot Nothing Then SchedulerControl.Start = e.Start
            RaiseEvent EditDateModified(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
