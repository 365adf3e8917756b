' Stand-in for the DevExpress.XtraScheduler.UI editors: drop-downs of the storage's labels, statuses and resources, a
' drop-down of reminder durations, and a checked list of the scheduler's resources (a resource shows while it is checked).
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraScheduler.UI
    Public Class AppointmentLabelEdit
        Inherits ImageComboBoxEdit

        Private _storage As SchedulerStorage

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(ByVal value As SchedulerStorage)
                _storage = value
                Properties.Items.Clear()
                If value IsNot Nothing Then Properties.Items.AddRange(value.Appointments.Labels.Select(Function(l) New ImageComboBoxItem(l.DisplayName, l, -1)).ToArray())
            End Set
        End Property

        Public Property Label As AppointmentLabel
            Get
                Return TryCast(EditValue, AppointmentLabel)
            End Get
            Set(ByVal value As AppointmentLabel)
                EditValue = value
            End Set
        End Property
    End Class

    Public Class AppointmentStatusEdit
        Inherits ImageComboBoxEdit

        Private _storage As SchedulerStorage

        ' Without a storage the editor lists the standard statuses.
        Public Sub New()
            Properties.Items.AddRange([Enum].GetValues(GetType(AppointmentStatusType)).Cast(Of AppointmentStatusType)().Where(Function(t) t <> AppointmentStatusType.Custom).Select(Function(t) New ImageComboBoxItem(t.ToString(), New AppointmentStatus(t, t.ToString()), -1)).ToArray())
        End Sub

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(ByVal value As SchedulerStorage)
                _storage = value
                Properties.Items.Clear()
                If value IsNot Nothing Then Properties.Items.AddRange(value.Appointments.Statuses.Select(Function(s) New ImageComboBoxItem(s.DisplayName, s, -1)).ToArray())
            End Set
        End Property

        Public Property Status As AppointmentStatus
            Get
                Return TryCast(EditValue, AppointmentStatus)
            End Get
            Set(ByVal value As AppointmentStatus)
                EditValue = value
            End Set
        End Property
    End Class

    ' Its value is a resource's Id.
    Public Class AppointmentResourceEdit
        Inherits ImageComboBoxEdit

        Private _storage As SchedulerStorage

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(ByVal value As SchedulerStorage)
                _storage = value
                Properties.Items.Clear()
                If value IsNot Nothing Then Properties.Items.AddRange(value.Resources.Items.Select(Function(r) New ImageComboBoxItem(r.Caption, r.Id, -1)).ToArray())
            End Set
        End Property
    End Class

    Public Class RepositoryItemDuration
        Inherits RepositoryItemImageComboBox

        ''' <summary>
        ''' Both properties only hold a value here and change nothing in the drop-down, while in the
        ''' library ShowEmptyItem adds an empty entry and ValidateOnEnterKey makes the Enter key
        ''' validate the value.
        ''' </summary>
        Public Property ShowEmptyItem As Boolean
        Public Property ValidateOnEnterKey As Boolean
    End Class

    ' Its value is a TimeSpan, one of the usual reminder times.
    Public Class DurationEdit
        Inherits ImageComboBoxEdit

        Public Sub New()
            For Each minutes As Integer In {0, 5, 10, 15, 30, 60, 120, 180, 240, 720, 1440, 2880, 10080}
                Dim span As TimeSpan = TimeSpan.FromMinutes(minutes)
                Dim caption As String = If(minutes < 60, minutes & " minutes", If(minutes < 1440, span.TotalHours & " hours", span.TotalDays & " days"))
                Properties.Items.Add(New ImageComboBoxItem(caption, span, -1))
            Next
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemDuration()
        End Function

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemDuration
            Get
                Return CType(BaseProperties, RepositoryItemDuration)
            End Get
        End Property
    End Class

    Public Class ResourcesCheckedListBoxControl
        Inherits CheckedListBoxControl

        Private _control As SchedulerControl

        Public Sub New()
            AddHandler ItemCheck, AddressOf OnResourceChecked
        End Sub

        Public Property SchedulerControl As SchedulerControl
            Get
                Return _control
            End Get
            Set(ByVal value As SchedulerControl)
                _control = value
                RefreshResources()
            End Set
        End Property

        Public Sub RefreshResources()
            Items.Clear()
            If _control Is Nothing OrElse _control.Storage Is Nothing Then Return
            For Each r As Resource In _control.Storage.Resources.Items
                Items.Add(New CheckedListBoxItem(r.Id, r.Caption) With {.CheckState = If(r.Visible, CheckState.Checked, CheckState.Unchecked)})
            Next
        End Sub

        Private Sub OnResourceChecked(ByVal sender As Object, ByVal e As Controls.ItemCheckEventArgs)
            If _control Is Nothing OrElse _control.Storage Is Nothing Then Return
            Dim r As Resource = _control.Storage.Resources.GetResourceById(Items(e.Index).Value)
            If r IsNot Nothing Then r.Visible = (e.State = CheckState.Checked)
            _control.Invalidate()
        End Sub
    End Class
End Namespace
