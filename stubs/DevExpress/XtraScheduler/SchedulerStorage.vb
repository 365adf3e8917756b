' Stand-in for DevExpress.XtraScheduler.SchedulerStorage: holds the appointments and resources the program gives it.
' With a data source bound, each row is an Appointment (or Resource) read and written through the mappings and custom
' field mappings; appointments added or removed add or delete rows. It raises the storage events the program handles.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraScheduler
    Public Class AppointmentMappingInfo
        Public Property AppointmentId As String
        Public Property Start As String
        Public Property [End] As String
        Public Property Subject As String
        Public Property Description As String
        Public Property Location As String
        Public Property Status As String
        Public Property Label As String
        Public Property ResourceId As String
        Public Property AllDay As String
        Public Property Type As String
        Public Property RecurrenceInfo As String
        Public Property ReminderInfo As String
    End Class

    Public Class ResourceMappingInfo
        Public Property Id As String
        Public Property Caption As String
        Public Property Color As String
        Public Property Image As String
    End Class

    Public Class AppointmentCustomFieldMapping
        Public Property Name As String
        Public Property Member As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal member As String)
            Me.Name = name
            Me.Member = member
        End Sub
    End Class

    Public Class AppointmentCustomFieldMappingCollection
        Inherits Collection(Of AppointmentCustomFieldMapping)

        Public Sub AddRange(ByVal items As AppointmentCustomFieldMapping())
            For Each m As AppointmentCustomFieldMapping In items
                Add(m)
            Next
        End Sub
    End Class

    ' The rows of a bound data source: a DataView's DataRowViews, or the items of a list.
    Public MustInherit Class PersistentObjectStorage
        Private _dataSource As Object
        Protected Dirty As Boolean = True

        Public Property DataMember As String

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                Dim bound As IBindingList = TryCast(List, IBindingList)
                If bound IsNot Nothing Then RemoveHandler bound.ListChanged, AddressOf OnListChanged
                _dataSource = value
                bound = TryCast(List, IBindingList)
                If bound IsNot Nothing Then AddHandler bound.ListChanged, AddressOf OnListChanged
                Dirty = True
            End Set
        End Property

        Private Sub OnListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If AllowReload(e.ListChangedType) Then Dirty = True
        End Sub

        ' Whether a change of the bound list reloads the objects (the appointment storage asks the program).
        Protected Overridable Function AllowReload(ByVal change As ListChangedType) As Boolean
            Return True
        End Function

        Friend ReadOnly Property List As IList
            Get
                Dim source As Object = _dataSource
                If TypeOf source Is DataSet AndAlso Not String.IsNullOrEmpty(DataMember) Then source = DirectCast(source, DataSet).Tables(DataMember)
                If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView
                If TypeOf source Is IListSource Then Return DirectCast(source, IListSource).GetList()
                Return TryCast(source, IList)
            End Get
        End Property

        ' Adds a row to the bound list; Nothing when no list is bound or it takes no new rows.
        Friend Function AddRow() As Object
            Dim list As IBindingList = TryCast(Me.List, IBindingList)
            If list Is Nothing OrElse Not list.AllowNew Then Return Nothing
            Return list.AddNew()
        End Function
    End Class

    Public Class AppointmentStorage
        Inherits PersistentObjectStorage
        Implements IEnumerable(Of Appointment)

        Private ReadOnly _storage As SchedulerStorageBase
        Private ReadOnly _items As New AppointmentCollection()

        Public ReadOnly Property Mappings As New AppointmentMappingInfo()
        Public ReadOnly Property CustomFieldMappings As New AppointmentCustomFieldMappingCollection()
        Public ReadOnly Property Labels As New AppointmentLabelCollection()
        Public ReadOnly Property Statuses As New AppointmentStatusCollection()
        Public Property ResourceSharing As Boolean
        Public Property AutoReload As Boolean = True

        Friend Sub New(ByVal storage As SchedulerStorageBase)
            _storage = storage
        End Sub

        Protected Overrides Function AllowReload(ByVal change As ListChangedType) As Boolean
            Return _storage.RaiseAutoReloading(change)
        End Function

        ' The data member that holds a standard field (by mapping name) or a custom field.
        Friend Function MemberFor(ByVal field As String, ByVal custom As Boolean) As String
            If custom Then
                Dim m As AppointmentCustomFieldMapping = CustomFieldMappings.FirstOrDefault(Function(c) String.Equals(c.Name, field, StringComparison.OrdinalIgnoreCase))
                Return If(m Is Nothing, Nothing, m.Member)
            End If
            Return CStr(GetType(AppointmentMappingInfo).GetProperty(field).GetValue(Mappings, Nothing))
        End Function

        Public ReadOnly Property Items As AppointmentCollection
            Get
                Dim list As IList = Me.List
                If list IsNot Nothing AndAlso Dirty Then
                    Dirty = False
                    Dim kept As Dictionary(Of Object, Appointment) = _items.Where(Function(a) a.Row IsNot Nothing).GroupBy(Function(a) RowKey(a.Row)).ToDictionary(Function(g) g.Key, Function(g) g.First())
                    _items.Clear()
                    For Each row As Object In list
                        Dim apt As Appointment = Nothing
                        If kept.TryGetValue(RowKey(row), apt) Then
                            apt.Row = row
                        Else
                            apt = New Appointment() With {.Storage = _storage, .Row = row}
                        End If
                        _items.Add(apt)
                    Next
                End If
                Return _items
            End Get
        End Property

        ' A data row stands for the same appointment however the list hands it out.
        Private Shared Function RowKey(ByVal row As Object) As Object
            Return If(TypeOf row Is DataRowView, DirectCast(row, DataRowView).Row, row)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Appointment
            Get
                Return Items(index)
            End Get
        End Property

        ' Adds the appointment: a new row of the bound data gets its values, else the storage keeps it.
        Public Function Add(ByVal apt As Appointment) As Integer
            Dim values As Appointment = apt.Copy()
            apt.Storage = _storage
            apt.Row = AddRow()
            apt.Quietly(Sub() apt.Assign(values))
            Dim rowView As DataRowView = TryCast(apt.Row, DataRowView)
            If rowView IsNot Nothing Then rowView.EndEdit()
            _items.Add(apt)
            _storage.RaiseInserted(apt)
            Return Items.IndexOf(apt)
        End Function

        Public Sub Remove(ByVal apt As Appointment)
            If Not _storage.RaiseDeleting(apt) Then Return
            Dim rowView As DataRowView = TryCast(apt.Row, DataRowView)
            apt.Detach()
            If rowView IsNot Nothing Then
                rowView.Delete()
            ElseIf apt.Row IsNot Nothing AndAlso List IsNot Nothing Then
                List.Remove(apt.Row)
            End If
            _items.Remove(apt)
            _storage.RaiseDeleted(apt)
        End Sub

        Public Function Contains(ByVal apt As Appointment) As Boolean
            Return Items.Contains(apt)
        End Function

        Public Function IsNewAppointment(ByVal apt As Appointment) As Boolean
            Return Not Contains(apt)
        End Function

        ''' <summary>
        ''' Empty in this stub, so each Add or Remove raises its storage events at once. In
        ''' DevExpress, BeginUpdate and EndUpdate hold change notifications back until the update
        ''' ends.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Appointment) Implements IEnumerable(Of Appointment).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Resource
        Public Property Id As Object
        Public Property Caption As String
        Public Property Color As System.Drawing.Color
        Public Property Visible As Boolean = True
        Friend Row As Object

        ' The resource of what belongs to none.
        Public Shared ReadOnly Property Empty As New Resource() With {.Caption = ""}
    End Class

    Public Class ResourceBaseCollection
        Inherits Collection(Of Resource)
    End Class

    Public Class ResourceStorage
        Inherits PersistentObjectStorage
        Implements IEnumerable(Of Resource)

        Private ReadOnly _items As New ResourceBaseCollection()
        Public ReadOnly Property Mappings As New ResourceMappingInfo()

        Public ReadOnly Property Items As ResourceBaseCollection
            Get
                Dim list As IList = Me.List
                If list IsNot Nothing AndAlso Dirty Then
                    Dirty = False
                    _items.Clear()
                    For Each row As Object In list
                        ' This stub reads only the Id and Caption mappings, so each resource keeps
                        ' its default Color and the Color and Image mappings have no effect.
                        ' DevExpress fills those from their mapped members too.
                        Dim r As New Resource() With {.Row = row, .Id = SchedulerStorageBase.ReadMember(row, Mappings.Id)}
                        Dim caption As Object = SchedulerStorageBase.ReadMember(row, Mappings.Caption)
                        r.Caption = If(caption Is Nothing OrElse IsDBNull(caption), "", CStr(caption))
                        _items.Add(r)
                    Next
                End If
                Return _items
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Resource
            Get
                Return Items(index)
            End Get
        End Property

        Public Sub Add(ByVal resource As Resource)
            Items.Add(resource)
        End Sub

        Public Function GetResourceById(ByVal id As Object) As Resource
            Return Items.FirstOrDefault(Function(r) Object.Equals(r.Id, id))
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Resource) Implements IEnumerable(Of Resource).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class PersistentObjectCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal obj As Object)
            [Object] = obj
        End Sub

        Public ReadOnly Property [Object] As Object
    End Class

    Public Delegate Sub PersistentObjectCancelEventHandler(ByVal sender As Object, ByVal e As PersistentObjectCancelEventArgs)

    Public Class PersistentObjectsEventArgs
        Inherits EventArgs

        Public Sub New(ByVal objects As IList)
            Me.Objects = objects
        End Sub

        Public ReadOnly Property Objects As IList
    End Class

    Public Delegate Sub PersistentObjectsEventHandler(ByVal sender As Object, ByVal e As PersistentObjectsEventArgs)

    Public Class TimeIntervalEventArgs
        Inherits EventArgs

        Public Sub New(ByVal interval As TimeInterval)
            Me.Interval = interval
        End Sub

        Public ReadOnly Property Interval As TimeInterval
    End Class

    Public Class FetchAppointmentsEventArgs
        Inherits TimeIntervalEventArgs

        Public Sub New(ByVal interval As TimeInterval)
            MyBase.New(interval)
        End Sub

        Public Property ForceReloadAppointments As Boolean
    End Class

    Public Class CancelListChangedEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal listChangedType As ListChangedType)
            Me.ListChangedType = listChangedType
        End Sub

        Public ReadOnly Property ListChangedType As ListChangedType
    End Class

    Public Delegate Sub CancelListChangedEventHandler(ByVal sender As Object, ByVal e As CancelListChangedEventArgs)

    Public Class ReminderAlertNotification
        Public Sub New(ByVal apt As Appointment)
            ActualAppointment = apt
        End Sub

        Public ReadOnly Property ActualAppointment As Appointment
        Public Property Handled As Boolean
    End Class

    Public Class ReminderEventArgs
        Inherits EventArgs

        Public ReadOnly Property AlertNotifications As New List(Of ReminderAlertNotification)()
    End Class

    Public Delegate Sub ReminderEventHandler(ByVal sender As Object, ByVal e As ReminderEventArgs)

    Public Delegate Sub FetchAppointmentsEventHandler(ByVal sender As Object, ByVal e As FetchAppointmentsEventArgs)

    Partial Public MustInherit Class SchedulerStorageBase
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Appointments As AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage()
        Public Property EnableReminders As Boolean = True
        Public Property RemindersCheckInterval As Integer = 15000

        Public Event AppointmentsInserted As PersistentObjectsEventHandler
        Public Event AppointmentsChanged As PersistentObjectsEventHandler
        Public Event AppointmentsDeleted As PersistentObjectsEventHandler
        Public Event AppointmentChanging As PersistentObjectCancelEventHandler
        Public Event AppointmentDeleting As PersistentObjectCancelEventHandler
        Public Event FetchAppointments As FetchAppointmentsEventHandler
        Public Event FilterAppointment As PersistentObjectCancelEventHandler
        Public Event FilterResource As PersistentObjectCancelEventHandler
        Public Event AppointmentCollectionAutoReloading As CancelListChangedEventHandler
        ' Raised every RemindersCheckInterval (from the designer's EndInit, with reminders enabled) for the reminders that
        ' have come due on appointments not yet over, each once, and again for a snoozed one once its time has come.
        Public Event ReminderAlert As ReminderEventHandler

        Private _reminderTimer As System.Windows.Forms.Timer
        Private ReadOnly _alerted As New HashSet(Of Tuple(Of Appointment, Date))()
        Private ReadOnly _snoozed As New Dictionary(Of Appointment, Date)()

        ' The reminders window's Snooze: the appointment's reminder alerts again after the time given.
        Friend Sub Snooze(ByVal apt As Appointment, ByVal time As TimeSpan)
            _snoozed(apt) = Date.Now + time
        End Sub

        Friend Sub CheckReminders()
            Dim e As New ReminderEventArgs()
            For Each apt As Appointment In Appointments.Items.ToArray()
                Dim snoozedUntil As Date
                If _snoozed.TryGetValue(apt, snoozedUntil) AndAlso snoozedUntil <= Date.Now Then
                    _snoozed.Remove(apt)
                    If apt.HasReminder Then e.AlertNotifications.Add(New ReminderAlertNotification(apt))
                End If
                For Each r As Reminder In apt.Reminders
                    Dim alertTime As Date = apt.Start - r.TimeBeforeStart
                    If alertTime <= Date.Now AndAlso apt.End > Date.Now AndAlso _alerted.Add(Tuple.Create(apt, alertTime)) Then e.AlertNotifications.Add(New ReminderAlertNotification(apt))
                Next
            Next
            If e.AlertNotifications.Count > 0 Then RaiseEvent ReminderAlert(Me, e)
        End Sub

        Friend Function RaiseAutoReloading(ByVal change As ListChangedType) As Boolean
            Dim e As New CancelListChangedEventArgs(change)
            RaiseEvent AppointmentCollectionAutoReloading(Me, e)
            Return Not e.Cancel
        End Function

        Protected Sub New()
            Appointments = New AppointmentStorage(Me)
        End Sub

        ''' <summary>
        ''' Empty in this stub, so changes made between these calls are neither batched nor
        ''' deferred. In DevExpress, the storage suspends its change notifications from BeginUpdate
        ''' until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Appointments.Statuses.Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Appointments.Statuses.Initializing = False
            If Not EnableReminders OrElse _reminderTimer IsNot Nothing Then Return
            _reminderTimer = New System.Windows.Forms.Timer() With {.Interval = Math.Max(1000, RemindersCheckInterval)}
            AddHandler _reminderTimer.Tick, Sub(s, e) CheckReminders()
            _reminderTimer.Start()
        End Sub

        Public Shared Function ReadMember(ByVal row As Object, ByVal member As String) As Object
            If String.IsNullOrEmpty(member) OrElse row Is Nothing Then Return Nothing
            If TypeOf row Is DataRowView Then Return DirectCast(row, DataRowView)(member)
            If TypeOf row Is DataRow Then Return DirectCast(row, DataRow)(member)
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(member, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        ' Whether the row holds the member (a custom field mapped to a column the data lacks is kept by the appointment).
        Friend Shared Function HasMember(ByVal row As Object, ByVal member As String) As Boolean
            If String.IsNullOrEmpty(member) OrElse row Is Nothing Then Return False
            If TypeOf row Is DataRowView Then Return DirectCast(row, DataRowView).Row.Table.Columns.Contains(member)
            If TypeOf row Is DataRow Then Return DirectCast(row, DataRow).Table.Columns.Contains(member)
            Return TypeDescriptor.GetProperties(row).Find(member, True) IsNot Nothing
        End Function

        Public Shared Sub WriteMember(ByVal row As Object, ByVal member As String, ByVal value As Object)
            If value Is Nothing Then value = DBNull.Value
            If TypeOf row Is DataRowView Then
                DirectCast(row, DataRowView)(member) = value
            ElseIf TypeOf row Is DataRow Then
                DirectCast(row, DataRow)(member) = value
            Else
                Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(member, True)
                If p IsNot Nothing Then p.SetValue(row, If(IsDBNull(value), Nothing, value))
            End If
        End Sub

        ' The data row (or list item) the appointment stands for; Nothing for an appointment the data does not hold.
        Public Function GetObjectRow(ByVal obj As Object) As Object
            If TypeOf obj Is Appointment Then Return DirectCast(obj, Appointment).Row
            If TypeOf obj Is Resource Then Return DirectCast(obj, Resource).Row
            Return Nothing
        End Function

        ' The appointments that overlap the interval (an appointment of no length counts at its start); FetchAppointments
        ' is raised first so the program can load them.
        Public Function GetAppointments(ByVal start As Date, ByVal [end] As Date) As AppointmentBaseCollection
            Dim interval As New TimeInterval(start, [end])
            RaiseEvent FetchAppointments(Me, New FetchAppointmentsEventArgs(interval))
            Dim result As New AppointmentBaseCollection()
            For Each stored As Appointment In Appointments.Items
                For Each apt As Appointment In If(stored.Type = AppointmentType.Pattern AndAlso stored.RecurrenceInfo IsNot Nothing, Occurrences(stored, interval), {stored})
                    If apt.Type <> AppointmentType.DeletedOccurrence AndAlso apt.Start < [end] AndAlso (apt.End > start OrElse apt.Start >= start) AndAlso Not IsFilteredOut(apt) Then result.Add(apt)
                Next
            Next
            Return result
        End Function

        ' A pattern stands for its occurrences in an interval, the same object for the same occurrence from one call to
        ' the next (taking the pattern's values again).
        Private ReadOnly _occurrences As New Dictionary(Of Tuple(Of Appointment, Date), Appointment)()

        Private Function Occurrences(ByVal pattern As Appointment, ByVal interval As TimeInterval) As IEnumerable(Of Appointment)
            Dim result As New List(Of Appointment)()
            For Each calculated As Appointment In OccurrenceCalculator.CreateInstance(pattern.RecurrenceInfo).CalcOccurrences(interval, pattern)
                Dim key As Tuple(Of Appointment, Date) = Tuple.Create(pattern, calculated.Start)
                Dim kept As Appointment = Nothing
                If _occurrences.TryGetValue(key, kept) Then kept.Assign(calculated) Else _occurrences(key) = calculated
                result.Add(_occurrences(key))
            Next
            Return result
        End Function

        ' The resources FilterResource leaves shown (non-public: the program reaches it by reflection).
        Protected Function GetFilteredResources() As ResourceBaseCollection
            Dim result As New ResourceBaseCollection()
            For Each resource As Resource In Resources.Items
                If Not IsFilteredOut(resource) Then result.Add(resource)
            Next
            Return result
        End Function

        ' FilterAppointment (FilterResource for resources) hides what a handler cancels.
        Friend Function IsFilteredOut(ByVal obj As Object) As Boolean
            Dim e As New PersistentObjectCancelEventArgs(obj)
            If TypeOf obj Is Resource Then RaiseEvent FilterResource(Me, e) Else RaiseEvent FilterAppointment(Me, e)
            Return e.Cancel
        End Function

        Public Function GetAppointments(ByVal interval As TimeInterval) As AppointmentBaseCollection
            Return GetAppointments(interval.Start, interval.End)
        End Function

        Public Function CreateAppointment(ByVal type As AppointmentType) As Appointment
            Return New Appointment(type)
        End Function

        Public Sub RefreshData()
            Appointments.DataSource = Appointments.DataSource
            Resources.DataSource = Resources.DataSource
        End Sub

        Friend Sub RaiseInserted(ByVal apt As Appointment)
            RaiseEvent AppointmentsInserted(Me, New PersistentObjectsEventArgs(New Appointment() {apt}))
        End Sub

        Friend Function RaiseDeleting(ByVal apt As Appointment) As Boolean
            Dim e As New PersistentObjectCancelEventArgs(apt)
            RaiseEvent AppointmentDeleting(Me, e)
            Return Not e.Cancel
        End Function

        Friend Sub RaiseDeleted(ByVal apt As Appointment)
            RaiseEvent AppointmentsDeleted(Me, New PersistentObjectsEventArgs(New Appointment() {apt}))
        End Sub

        ' Raised before a change is written to a stored appointment; False when a handler cancels it.
        Friend Function RaiseChanging(ByVal apt As Appointment) As Boolean
            Dim e As New PersistentObjectCancelEventArgs(apt)
            RaiseEvent AppointmentChanging(Me, e)
            Return Not e.Cancel
        End Function

        Friend Sub RaiseChanged(ByVal apt As Appointment)
            RaiseEvent AppointmentsChanged(Me, New PersistentObjectsEventArgs(New Appointment() {apt}))
        End Sub
    End Class

    Public Class SchedulerStorage
        Inherits SchedulerStorageBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraScheduler
    Public Class Reminder
        Public Sub New(ByVal apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
        Public Property TimeBeforeStart As TimeSpan = TimeSpan.FromMinutes(15)
    End Class

    ' One alerted appointment in the reminders window.
    Public Class ReminderItem
        Public Sub New(ByVal notification As ReminderAlertNotification)
            Reminder = New Reminder(notification.ActualAppointment)
            ActualAppointment = notification.ActualAppointment
        End Sub

        Public ReadOnly Property Reminder As Reminder
        Public ReadOnly Property ActualAppointment As Appointment

        Public Overrides Function ToString() As String
            Return ActualAppointment.Start.ToString() & "  " & ActualAppointment.Subject
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Localization
    Public Enum SchedulerStringId
        Caption_Reminder
        Caption_Reminders
        Caption_StartTime
        Caption_NAppointmentsAreSelected
    End Enum

    Public Class SchedulerLocalizer
        ''' <summary>
        ''' This stub returns fixed English format strings, one per listed id, and the same text for
        ''' any other id. DevExpress answers through its active localizer, which a program can
        ''' replace to translate these captions.
        ''' </summary>
        Public Shared Function GetString(ByVal id As SchedulerStringId) As String
            Select Case id
                Case SchedulerStringId.Caption_Reminder : Return "{0} Reminder"
                Case SchedulerStringId.Caption_Reminders : Return "{0} Reminders"
                Case SchedulerStringId.Caption_StartTime : Return "Start: {0}"
                Case Else : Return "{0} appointments are selected"
            End Select
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Forms
    ' Stand-in for the reminders window: lists the alerted appointments; Dismiss and Dismiss All end the selected or all
    ' reminders (the appointment's reminders are cleared, which its storage writes through the ReminderInfo mapping),
    ' Snooze has them alert again after the time chosen beside it, and Open Item (or a double-click) opens the selected one.
    Public Class RemindersForm
        Inherits XtraEditors.XtraForm

        Protected lbItems As New System.Windows.Forms.ListBox()
        Protected lblSubject As New System.Windows.Forms.Label()
        Protected lblStart As New System.Windows.Forms.Label()
        Private ReadOnly _snoozeTimes As New System.Windows.Forms.ComboBox() With {.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, .Width = 100}
        Private Shared ReadOnly SnoozeMinutes As Integer() = {5, 10, 15, 30, 60, 120, 240, 1440}

        Public Sub New(ByVal storage As SchedulerStorage)
            Me.Storage = storage
            ClientSize = New System.Drawing.Size(420, 260)
            lbItems.Dock = System.Windows.Forms.DockStyle.Fill
            lblStart.Dock = System.Windows.Forms.DockStyle.Top
            lblSubject.Dock = System.Windows.Forms.DockStyle.Top
            lbItems.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
            For Each minutes As Integer In SnoozeMinutes
                _snoozeTimes.Items.Add(If(minutes >= 1440, minutes \ 1440 & " day", If(minutes >= 60, minutes \ 60 & If(minutes = 60, " hour", " hours"), minutes & " minutes")))
            Next
            _snoozeTimes.SelectedIndex = 0
            Dim buttons As New System.Windows.Forms.FlowLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Bottom, .AutoSize = True}
            buttons.Controls.AddRange(New System.Windows.Forms.Control() {
                Button("Dismiss All", Sub() Dismiss(lbItems.Items.Cast(Of ReminderItem)())), Button("Open Item", AddressOf OpenItem), Button("Dismiss", Sub() Dismiss(GetSelectedReminderItems())),
                New System.Windows.Forms.Label() With {.Text = "Click Snooze to be reminded again in:", .AutoSize = True, .Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)}, _snoozeTimes, Button("Snooze", AddressOf SnoozeSelected)})
            buttons.SetFlowBreak(buttons.Controls(2), True)
            Controls.AddRange(New System.Windows.Forms.Control() {lbItems, buttons, lblStart, lblSubject})
            AddHandler lbItems.SelectedIndexChanged, Sub(s, e) UpdateCaptions()
            AddHandler lbItems.DoubleClick, Sub(s, e) OpenItem()
        End Sub

        Private Shared Function Button(ByVal text As String, ByVal click As Action) As System.Windows.Forms.Button
            Dim result As New System.Windows.Forms.Button() With {.Text = text, .AutoSize = True}
            AddHandler result.Click, Sub(s, e) click()
            Return result
        End Function

        Public ReadOnly Property Storage As SchedulerStorage

        Public Sub OnReminderAlert(ByVal e As ReminderEventArgs)
            For Each notification As ReminderAlertNotification In e.AlertNotifications
                lbItems.Items.Add(New ReminderItem(notification))
            Next
            If lbItems.Items.Count > 0 Then lbItems.SelectedIndex = 0
            UpdateCaptions()
            If Not Visible Then Show()
        End Sub

        Private Sub OpenItem()
            Dim item As ReminderItem = TryCast(lbItems.SelectedItem, ReminderItem)
            If item IsNot Nothing AndAlso CanEditAppointment(item.ActualAppointment) Then EditAppointment(item.ActualAppointment)
        End Sub

        Private Sub Dismiss(ByVal items As IEnumerable(Of ReminderItem))
            For Each item As ReminderItem In items.ToList()
                item.ActualAppointment.Reminders.Clear()
                lbItems.Items.Remove(item)
            Next
            ItemsRemoved()
        End Sub

        Private Sub SnoozeSelected()
            For Each item As ReminderItem In GetSelectedReminderItems()
                Storage.Snooze(item.ActualAppointment, TimeSpan.FromMinutes(SnoozeMinutes(_snoozeTimes.SelectedIndex)))
                lbItems.Items.Remove(item)
            Next
            ItemsRemoved()
        End Sub

        ' The window closes with its last reminder; else the first one left is selected.
        Private Sub ItemsRemoved()
            If lbItems.Items.Count = 0 Then
                Close()
            Else
                lbItems.SelectedIndex = 0
                UpdateCaptions()
            End If
        End Sub

        Protected Function GetSelectedReminderItems() As List(Of ReminderItem)
            Return lbItems.SelectedItems.Cast(Of ReminderItem)().ToList()
        End Function

        ''' <summary>
        ''' This stub returns False and EditAppointment does nothing, so Open Item and a
        ''' double-click do nothing unless a derived form overrides both. The DevExpress reminders
        ''' window opens the selected appointment for editing.
        ''' </summary>
        Protected Overridable Function CanEditAppointment(ByVal apt As Appointment) As Boolean
            Return False
        End Function

        Protected Overridable Sub EditAppointment(ByVal apt As Appointment)
        End Sub

        Protected Overridable Sub UpdateCaptions()
            Text = String.Format(Localization.SchedulerLocalizer.GetString(Localization.SchedulerStringId.Caption_Reminders), lbItems.Items.Count)
        End Sub
    End Class
End Namespace
