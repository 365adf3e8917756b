' Stand-in for DevExpress.XtraScheduler.UI.AppointmentRecurrenceForm: the pattern's recurrence (daily, weekly on the days
' ticked, monthly or yearly, every n, from a start date to an end date) in plain editors. OK writes it to the pattern; "Remove Recurrence"
' closes with Abort.
Imports System.Windows.Forms

Namespace DevExpress.XtraScheduler.UI
    Public Class AppointmentRecurrenceForm
        Inherits XtraEditors.XtraForm

        Private ReadOnly _pattern As Appointment
        Private ReadOnly _type As New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
        Private ReadOnly _every As New NumericUpDown() With {.Minimum = 1, .Maximum = 99, .Dock = DockStyle.Top}
        Private ReadOnly _start As New DateTimePicker() With {.Dock = DockStyle.Top}
        Private ReadOnly _end As New DateTimePicker() With {.Dock = DockStyle.Top}
        Private ReadOnly _days As New CheckedListBox() With {.Dock = DockStyle.Top, .CheckOnClick = True, .Height = 120}

        ''' <summary>
        ''' The week days always list Sunday first because firstDayOfWeek goes unused here, while
        ''' the library's recurrence form starts its week-day choices at the given first day.
        ''' </summary>
        Public Sub New(ByVal pattern As Appointment, ByVal firstDayOfWeek As DayOfWeek, ByVal controller As AppointmentFormController)
            _pattern = pattern
            Text = "Appointment Recurrence"
            Dim info As RecurrenceInfo = If(pattern.RecurrenceInfo, New RecurrenceInfo() With {.Start = pattern.Start, .End = pattern.Start})
            _type.Items.AddRange([Enum].GetNames(GetType(RecurrenceType)))
            _type.SelectedIndex = CInt(info.Type)
            _every.Value = Math.Max(1, info.Periodicity)
            _start.Value = If(info.Start = Date.MinValue, pattern.Start, info.Start)
            _end.Value = If(info.End < _start.Value, _start.Value, info.End)
            For Each d As DayOfWeek In [Enum].GetValues(GetType(DayOfWeek))
                _days.Items.Add(d, (info.WeekDays And CType(1 << CInt(d), WeekDays)) <> 0)
            Next
            Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .Height = 32}
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
            buttons.Controls.AddRange(New Control() {ok, New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}, New Button() With {.Text = "Remove Recurrence", .DialogResult = DialogResult.Abort, .AutoSize = True}})
            Controls.AddRange(New Control() {_end, New Label() With {.Text = "End by:", .Dock = DockStyle.Top}, _start, New Label() With {.Text = "Start:", .Dock = DockStyle.Top},
                                             _days, New Label() With {.Text = "On (weekly):", .Dock = DockStyle.Top}, _every, New Label() With {.Text = "Every:", .Dock = DockStyle.Top}, _type, buttons})
            Height += 120
            AcceptButton = ok
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            If DialogResult <> DialogResult.OK Then Return
            _pattern.RecurrenceInfo = New RecurrenceInfo() With {.Type = CType(_type.SelectedIndex, RecurrenceType), .Periodicity = CInt(_every.Value), .Start = _start.Value.Date + _pattern.Start.TimeOfDay, .End = _end.Value.Date,
                .WeekDays = CType(_days.CheckedItems.Cast(Of DayOfWeek)().Sum(Function(d) 1 << CInt(d)), WeekDays)}
        End Sub
    End Class
End Namespace
