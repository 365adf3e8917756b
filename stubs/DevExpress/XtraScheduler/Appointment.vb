' Stand-in for DevExpress.XtraScheduler.Appointment: an appointment holds its times, subject, status, label, resource
' and custom fields. An appointment that came from the storage's data source reads and writes its row through the
' storage's mappings, so what the program changes lands in the data it bound.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraScheduler
    Public Enum AppointmentType
        Normal
        Pattern
        Occurrence
        ChangedOccurrence
        DeletedOccurrence
    End Enum

    Public Enum RecurrenceType
        Daily
        Weekly
        Monthly
        Yearly
    End Enum

    Public Class RecurrenceInfo
        Public Property Type As RecurrenceType
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Periodicity As Integer = 1
        Public Property OccurrenceCount As Integer
        ' The weekly recurrence's days (none: the start's day).
        Public Property WeekDays As WeekDays

        ' The text a storage keeps it as (its RecurrenceInfo mapping).
        Public Function ToXml() As String
            Return New System.Xml.Linq.XElement("RecurrenceInfo", New System.Xml.Linq.XAttribute("Type", Type), New System.Xml.Linq.XAttribute("Start", Start),
                New System.Xml.Linq.XAttribute("End", [End]), New System.Xml.Linq.XAttribute("Periodicity", Periodicity),
                New System.Xml.Linq.XAttribute("OccurrenceCount", OccurrenceCount), New System.Xml.Linq.XAttribute("WeekDays", CInt(WeekDays))).ToString()
        End Function

        Friend Shared Function FromText(ByVal text As String) As RecurrenceInfo
            Dim e As System.Xml.Linq.XElement = System.Xml.Linq.XElement.Parse(text)
            Return New RecurrenceInfo() With {.Type = CType([Enum].Parse(GetType(RecurrenceType), CStr(e.Attribute("Type"))), RecurrenceType), .Start = CDate(e.Attribute("Start")),
                .End = CDate(e.Attribute("End")), .Periodicity = CInt(e.Attribute("Periodicity")), .OccurrenceCount = CInt(e.Attribute("OccurrenceCount")), .WeekDays = CType(CInt(e.Attribute("WeekDays")), WeekDays)}
        End Function
    End Class

    ' Works out a pattern's occurrences in an interval: every Periodicity days, weeks (on its week days), months or
    ' years from the recurrence start, up to its end or its occurrence count.
    Public Class OccurrenceCalculator
        Private ReadOnly _info As RecurrenceInfo

        Private Sub New(ByVal info As RecurrenceInfo)
            _info = info
        End Sub

        Public Shared Function CreateInstance(ByVal info As RecurrenceInfo) As OccurrenceCalculator
            Return New OccurrenceCalculator(info)
        End Function

        Public Function CalcOccurrences(ByVal interval As TimeInterval, ByVal pattern As Appointment) As AppointmentBaseCollection
            Dim result As New AppointmentBaseCollection()
            Dim step1 As Integer = Math.Max(1, _info.Periodicity), count As Integer = 0, i As Integer = 0
            Dim days As WeekDays = If(_info.WeekDays = 0, CType(1 << CInt(_info.Start.DayOfWeek), WeekDays), _info.WeekDays)
            Dim last As Date = If(_info.OccurrenceCount > 0 OrElse _info.End = Date.MinValue, Date.MaxValue, _info.End)
            Dim day As Date = _info.Start.Date
            While day <= last.Date AndAlso day < interval.End AndAlso (_info.OccurrenceCount = 0 OrElse count < _info.OccurrenceCount)
                Dim occurs As Boolean = True
                Select Case _info.Type
                    Case RecurrenceType.Daily : day = _info.Start.Date.AddDays(i * step1)
                    Case RecurrenceType.Weekly
                        day = _info.Start.Date.AddDays(i)
                        occurs = ((i \ 7) Mod step1 = 0) AndAlso (days And CType(1 << CInt(day.DayOfWeek), WeekDays)) <> 0
                    Case RecurrenceType.Monthly : day = _info.Start.Date.AddMonths(i * step1)
                    Case Else : day = _info.Start.Date.AddYears(i * step1)
                End Select
                i += 1
                If Not occurs OrElse day > last.Date OrElse day >= interval.End Then Continue While
                count += 1
                Dim start As Date = day + pattern.Start.TimeOfDay
                If start + pattern.Duration < interval.Start Then Continue While
                Dim occurrence As Appointment = pattern.Copy()
                occurrence.SetValue("Type", CInt(AppointmentType.Occurrence))
                occurrence.Start = start
                occurrence.End = start + pattern.Duration
                occurrence.RecurrencePattern = pattern
                occurrence.RecurrenceIndex = count - 1
                result.Add(occurrence)
            End While
            Return result
        End Function
    End Class

    ' An appointment's reminders; a change is written to the appointment's row when its storage maps ReminderInfo (the
    ' minutes before the start of each, separated by ";").
    Public Class ReminderCollection
        Inherits Collection(Of Reminder)

        Private ReadOnly _owner As Appointment
        Private _loading As Boolean

        Friend Sub New(ByVal owner As Appointment)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Reminder)
            MyBase.InsertItem(index, item)
            If Not _loading Then _owner.SaveReminders()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Not _loading Then _owner.SaveReminders()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Not _loading Then _owner.SaveReminders()
        End Sub

        ''' <summary>
        ''' The reminders are kept as whole minutes before the start, joined by ";" (15 and 60
        ''' minutes give "15;60"). This differs from DevExpress, which keeps ReminderInfo as XML, so
        ''' a ReminderInfo column written by either one is not read back correctly by the other.
        ''' </summary>
        Friend Function ToText() As String
            Return String.Join(";", Me.Select(Function(r) CLng(r.TimeBeforeStart.TotalMinutes).ToString()))
        End Function

        Friend Sub Load(ByVal text As String)
            _loading = True
            Clear()
            For Each part As String In If(text, "").Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                Add(New Reminder(_owner) With {.TimeBeforeStart = TimeSpan.FromMinutes(CLng(part))})
            Next
            _loading = False
        End Sub
    End Class

    ' What the storage holds, with the custom fields its mappings add.
    Public MustInherit Class PersistentObject
        Public MustOverride ReadOnly Property CustomFields As CustomFieldCollection
    End Class

    Public Class Appointment
        Inherits PersistentObject

        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private _customFields As CustomFieldCollection
        Friend Storage As SchedulerStorageBase
        Friend Row As Object

        Public Sub New()
            Me.New(AppointmentType.Normal)
        End Sub

        Public Sub New(ByVal type As AppointmentType)
            _values("Type") = type
        End Sub

        Public Sub New(ByVal start As Date, ByVal [end] As Date, Optional ByVal subject As String = "")
            Me.New(AppointmentType.Normal)
            Me.Start = start
            Me.End = [end]
            Me.Subject = subject
        End Sub

        ' Reads a standard field: through the row when the storage maps it, else from the appointment itself; during a
        ' change, its new value.
        Friend Function GetValue(ByVal field As String, Optional ByVal custom As Boolean = False) As Object
            Dim key As String = If(custom, "#", "") & field
            If _pending IsNot Nothing AndAlso _pending.ContainsKey(key) Then Return _pending(key)
            Dim member As String = If(Storage Is Nothing, Nothing, Storage.Appointments.MemberFor(field, custom))
            If SchedulerStorageBase.HasMember(Row, member) Then Return SchedulerStorageBase.ReadMember(Row, member)
            Dim value As Object = Nothing
            _values.TryGetValue(key, value)
            Return value
        End Function

        ' A new value of a stored appointment is a change of its own (see Change); the same value changes nothing.
        Friend Sub SetValue(ByVal field As String, ByVal value As Object, Optional ByVal custom As Boolean = False)
            If _pending IsNot Nothing Then
                _pending(If(custom, "#", "") & field) = value
            ElseIf Row IsNot Nothing AndAlso Storage IsNot Nothing AndAlso Not _changing Then
                Dim old As Object = GetValue(field, custom)
                If Object.Equals(If(IsDBNull(old), Nothing, old), If(IsDBNull(value), Nothing, value)) Then Return
                Change(Sub() SetValue(field, value, custom))
            Else
                Store(field, value, custom)
            End If
        End Sub

        Private Sub Store(ByVal field As String, ByVal value As Object, ByVal custom As Boolean)
            Dim member As String = If(Storage Is Nothing, Nothing, Storage.Appointments.MemberFor(field, custom))
            If SchedulerStorageBase.HasMember(Row, member) Then
                SchedulerStorageBase.WriteMember(Row, member, value)
            Else
                _values(If(custom, "#", "") & field) = value
            End If
        End Sub

        Private _pending As Dictionary(Of String, Object)
        Private _changing As Boolean

        ' A change of an appointment the storage holds: while AppointmentChanging is raised the appointment shows its new
        ' values and its row still the old ones; unless a handler cancels it, the row takes them and AppointmentsChanged
        ' follows. What handlers set meanwhile is part of the change.
        Friend Function Change(ByVal apply As Action) As Boolean
            If Row Is Nothing OrElse Storage Is Nothing OrElse _changing Then
                Quietly(apply)
                Return True
            End If
            _changing = True
            Try
                _pending = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                Dim allowed As Boolean
                Dim pending As Dictionary(Of String, Object) = _pending
                Try
                    apply()
                    allowed = Storage.RaiseChanging(Me)
                Finally
                    _pending = Nothing
                End Try
                If Not allowed Then Return False
                For Each p As KeyValuePair(Of String, Object) In pending
                    Store(p.Key.TrimStart("#"c), p.Value, p.Key.StartsWith("#"))
                Next
                Storage.RaiseChanged(Me)
                Return True
            Finally
                _changing = False
            End Try
        End Function

        ' Sets values with no change raised (a new appointment taking its first values).
        Friend Sub Quietly(ByVal apply As Action)
            Dim was As Boolean = _changing
            _changing = True
            Try
                apply()
            Finally
                _changing = was
            End Try
        End Sub

        ' Keeps what its row holds in the appointment itself, before the row is deleted.
        Friend Sub Detach()
            If Row Is Nothing Then Return
            Dim kept As New Dictionary(Of String, Object)()
            For Each field As String In {"Start", "End", "Subject", "Description", "Location", "Status", "Label", "ResourceId", "AllDay", "Type", "RecurrenceInfo", "ReminderInfo"}
                kept(field) = GetValue(field)
            Next
            For Each name As String In CustomFields.Names
                kept("#" & name) = GetValue(name, True)
            Next
            Row = Nothing
            For Each pair As KeyValuePair(Of String, Object) In kept
                _values(pair.Key) = pair.Value
            Next
        End Sub

        ' The custom fields the appointment holds itself (not through a row).
        Friend Function LocalCustomFieldNames() As IEnumerable(Of String)
            Return _values.Keys.Where(Function(k) k.StartsWith("#")).Select(Function(k) k.Substring(1)).ToArray()
        End Function

        Private Function GetDate(ByVal field As String) As Date
            Dim v As Object = GetValue(field)
            Return If(v Is Nothing OrElse IsDBNull(v), Date.MinValue, CDate(v))
        End Function

        Private Function GetInt(ByVal field As String) As Integer
            Dim v As Object = GetValue(field)
            Return If(v Is Nothing OrElse IsDBNull(v), 0, CInt(v))
        End Function

        Private Function GetText(ByVal field As String) As String
            Dim v As Object = GetValue(field)
            Return If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
        End Function

        ' A new start keeps the length: the end moves with it.
        Public Property Start As Date
            Get
                Return GetDate("Start")
            End Get
            Set(ByVal value As Date)
                Dim length As TimeSpan = If(Duration > TimeSpan.Zero, Duration, TimeSpan.Zero)
                SetValue("Start", value)
                SetValue("End", value + length)
            End Set
        End Property

        Public Property [End] As Date
            Get
                Return GetDate("End")
            End Get
            Set(ByVal value As Date)
                SetValue("End", value)
            End Set
        End Property

        Public Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
            Set(ByVal value As TimeSpan)
                [End] = Start + value
            End Set
        End Property

        Public Property Subject As String
            Get
                Return GetText("Subject")
            End Get
            Set(ByVal value As String)
                SetValue("Subject", value)
            End Set
        End Property

        Public Property Description As String
            Get
                Return GetText("Description")
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        Public Property Location As String
            Get
                Return GetText("Location")
            End Get
            Set(ByVal value As String)
                SetValue("Location", value)
            End Set
        End Property

        Public Property StatusId As Integer
            Get
                Return GetInt("Status")
            End Get
            Set(ByVal value As Integer)
                SetValue("Status", value)
            End Set
        End Property

        Public Property LabelId As Integer
            Get
                Return GetInt("Label")
            End Get
            Set(ByVal value As Integer)
                SetValue("Label", value)
            End Set
        End Property

        Public Property ResourceId As Object
            Get
                Return GetValue("ResourceId")
            End Get
            Set(ByVal value As Object)
                SetValue("ResourceId", value)
            End Set
        End Property

        Public Property AllDay As Boolean
            Get
                Dim v As Object = GetValue("AllDay")
                Return v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllDay", value)
            End Set
        End Property

        Public ReadOnly Property Type As AppointmentType
            Get
                Dim v As Object = GetValue("Type")
                Return If(v Is Nothing OrElse IsDBNull(v), AppointmentType.Normal, CType(CInt(v), AppointmentType))
            End Get
        End Property

        Private _recurrence As RecurrenceInfo
        Private _recurrenceText As String

        ' Held in the row as text when the storage maps it, else by the appointment itself.
        Public Property RecurrenceInfo As RecurrenceInfo
            Get
                Dim v As Object = GetValue("RecurrenceInfo")
                If v Is Nothing OrElse IsDBNull(v) OrElse TypeOf v Is RecurrenceInfo Then Return TryCast(v, RecurrenceInfo)
                If CStr(v) = "" Then Return Nothing
                If CStr(v) <> _recurrenceText Then
                    _recurrence = RecurrenceInfo.FromText(CStr(v))
                    _recurrenceText = CStr(v)
                End If
                Return _recurrence
            End Get
            Set(ByVal value As RecurrenceInfo)
                If Not IsMapped("RecurrenceInfo") Then
                    SetValue("RecurrenceInfo", value)
                    Return
                End If
                _recurrence = value
                _recurrenceText = If(value Is Nothing, Nothing, value.ToXml())
                SetValue("RecurrenceInfo", _recurrenceText)
            End Set
        End Property

        Private Function IsMapped(ByVal field As String) As Boolean
            Return Row IsNot Nothing AndAlso Storage IsNot Nothing AndAlso Not String.IsNullOrEmpty(Storage.Appointments.MemberFor(field, False))
        End Function

        ' The pattern an occurrence or exception belongs to; Nothing for others.
        Public Property RecurrencePattern As Appointment

        ' An occurrence's or exception's place in its pattern's series (0 the first); -1 for others.
        Public Property RecurrenceIndex As Integer = -1

        Public ReadOnly Property IsOccurrence As Boolean
            Get
                Return Type = AppointmentType.Occurrence
            End Get
        End Property

        Public ReadOnly Property IsException As Boolean
            Get
                Return Type = AppointmentType.ChangedOccurrence OrElse Type = AppointmentType.DeletedOccurrence
            End Get
        End Property

        Private _reminders As ReminderCollection
        Private _reminderText As String

        Public ReadOnly Property Reminders As ReminderCollection
            Get
                If _reminders Is Nothing Then _reminders = New ReminderCollection(Me)
                If IsMapped("ReminderInfo") Then
                    Dim v As Object = GetValue("ReminderInfo")
                    Dim text As String = If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
                    If text <> If(_reminderText, "") Then
                        _reminderText = text
                        _reminders.Load(text)
                    End If
                End If
                Return _reminders
            End Get
        End Property

        Friend Sub SaveReminders()
            If Not IsMapped("ReminderInfo") Then Return
            _reminderText = _reminders.ToText()
            SetValue("ReminderInfo", If(_reminderText = "", Nothing, _reminderText))
        End Sub

        Public ReadOnly Property HasReminder As Boolean
            Get
                Return Reminders.Count > 0
            End Get
        End Property

        ' The pattern's changed and deleted occurrences the storage holds.
        Public Function GetExceptions() As AppointmentBaseCollection
            Dim result As New AppointmentBaseCollection()
            If Storage IsNot Nothing Then result.AddRange(Storage.Appointments.Items.Where(Function(a) a.RecurrencePattern Is Me AndAlso a.IsException))
            Return result
        End Function

        ' A changed occurrence takes its pattern's values again on its own day.
        Public Sub RestoreOccurrence()
            If RecurrencePattern Is Nothing Then Return
            Dim start As Date = Me.Start.Date + RecurrencePattern.Start.TimeOfDay
            Change(Sub()
                       Assign(RecurrencePattern)
                       Me.Start = start
                       Me.End = start + RecurrencePattern.Duration
                       SetValue("Type", CInt(AppointmentType.Occurrence))
                   End Sub)
        End Sub

        Public ReadOnly Property IsRecurring As Boolean
            Get
                Return Type <> AppointmentType.Normal
            End Get
        End Property

        Public Overrides ReadOnly Property CustomFields As CustomFieldCollection
            Get
                If _customFields Is Nothing Then _customFields = New CustomFieldCollection(Me)
                Return _customFields
            End Get
        End Property

        ' A detached copy with the same values (what an edit form works on).
        Public Function Copy() As Appointment
            Dim result As New Appointment(Type)
            result.Assign(Me)
            Return result
        End Function

        Public Sub Assign(ByVal source As Appointment)
            Start = source.Start
            [End] = source.End
            Subject = source.Subject
            Description = source.Description
            Location = source.Location
            StatusId = source.StatusId
            LabelId = source.LabelId
            ResourceId = source.ResourceId
            AllDay = source.AllDay
            RecurrenceInfo = source.RecurrenceInfo
            If source.Type <> Type Then SetValue("Type", CInt(source.Type))
            Reminders.Clear()
            For Each r As Reminder In source.Reminders
                Reminders.Add(New Reminder(Me) With {.TimeBeforeStart = r.TimeBeforeStart})
            Next
            For Each name As String In source.CustomFields.Names
                CustomFields(name) = source.CustomFields(name)
            Next
        End Sub

        ' The data row (or list item) the appointment stands for in the storage.
        Public Function GetRow(ByVal storage As SchedulerStorageBase) As Object
            Return storage.GetObjectRow(Me)
        End Function

        Public Sub Delete()
            If Storage IsNot Nothing Then Storage.Appointments.Remove(Me)
        End Sub
    End Class

    Public Class CustomFieldCollection
        Private ReadOnly _owner As Appointment

        Friend Sub New(ByVal owner As Appointment)
            _owner = owner
        End Sub

        Default Public Property Item(ByVal name As String) As Object
            Get
                Return _owner.GetValue(name, True)
            End Get
            Set(ByVal value As Object)
                _owner.SetValue(name, value, True)
            End Set
        End Property

        ' The names of the mapped custom fields.
        Friend ReadOnly Property Names As IEnumerable(Of String)
            Get
                Dim mapped As IEnumerable(Of String) = If(_owner.Storage Is Nothing, New String() {}, _owner.Storage.Appointments.CustomFieldMappings.Select(Function(m) m.Name))
                Return mapped.Union(_owner.LocalCustomFieldNames, StringComparer.OrdinalIgnoreCase).ToArray()
            End Get
        End Property
    End Class

    Public Class AppointmentBaseCollection
        Inherits Collection(Of Appointment)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' BeginUpdate and EndUpdate do nothing in this stub, unlike DevExpress, where BeginUpdate
        ''' holds back the collection's change notifications until the matching EndUpdate. Here each
        ''' Add or Remove between the two calls takes effect and is handled on its own, with no
        ''' batching.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Function Find(ByVal match As Predicate(Of Appointment)) As Appointment
            Return Me.FirstOrDefault(Function(a) match(a))
        End Function

        Public Sub AddRange(ByVal items As IEnumerable(Of Appointment))
            For Each a As Appointment In items
                Add(a)
            Next
        End Sub

        Public Function FindAll(ByVal match As Predicate(Of Appointment)) As AppointmentBaseCollection
            Dim found As New AppointmentBaseCollection()
            found.AddRange(Me.Where(Function(a) match(a)))
            Return found
        End Function
    End Class

    Public Class AppointmentCollection
        Inherits AppointmentBaseCollection
    End Class
End Namespace
