' Builds a printable list of one practitioner's appointments for a single day from an in-memory
' scheduler storage, then loads client, phone, address, referral and item tables beside them. The
' constructor only records the day, practitioner and storage; nothing is read until BeforePrint
' fires. BeforePrint picks one of two parallel paths by the licence's version type: the solo path
' fills AppointmentDayList2 through the adapters numbered 2, the other fills AppointmentDayList1
' through the adapters numbered 1. Both paths walk the same appointments, expand recurring ones,
' keep those starting on the chosen date, copy each into an Appointments row, then run the
' adapters' Fill calls.
Imports System
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing

Public Class ApptBook_DailyReport
    Inherits DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' Storage handed in by the caller; both Process methods read its Appointments collection at
    ''' print time, not at construction, so what it holds when BeforePrint runs decides the rows.
    ''' </summary>
    Private schedulerStorage As SchedulerStorage

    Public Sub New(ByVal SelectedDate As Date, ByVal PractitionerID As Integer, ByVal PractitionerName As String, ByVal schStorage As SchedulerStorage)
        ' InitializeComponent creates the label, parameters, datasets and adapters used below and
        ' in BeforePrint, so it must run before any of them is touched.
        MyBase.New()
        InitializeComponent()

        ' Format with "d" gives the short date pattern of the current culture.
        lblHeader.Text = "Appointments: " & PractitionerName & "  " & Format(SelectedDate, "d")
        ' These report parameters are read back through .Value by the Process methods, so the
        ' practitioner and day filters follow whatever is set here.
        AppointmentDate.Value = SelectedDate
        Me.PractitionerID.Value = PractitionerID
        Me.PractitionerName.Value = PractitionerName
        schedulerStorage = schStorage

    End Sub

    ''' <summary>
    ''' Solo path. Connection strings go onto every adapter before the loop and the Fill calls come
    ''' last, so each Fill runs against cn.
    ''' </summary>
    Private Sub ProcessCE(ByVal cn As String)
        AddressTableAdapter2.Connection.ConnectionString = cn
        PhoneTableAdapter2.Connection.ConnectionString = cn
        PhoneTypeTableAdapter2.Connection.ConnectionString = cn
        AddressTypeTableAdapter2.Connection.ConnectionString = cn
        ClientTableAdapter2.Connection.ConnectionString = cn
        ReferralTableAdapter2.Connection.ConnectionString = cn
        ReferrersTableAdapter2.Connection.ConnectionString = cn
        PostcodeTableAdapter2.Connection.ConnectionString = cn
        ItemsTableAdapter2.Connection.ConnectionString = cn

        For counter As Integer = 0 To schedulerStorage.Appointments.Count - 1
            Dim apt As Appointment = schedulerStorage.Appointments.Item(counter)
            ' Object.Equals on boxed values compares type as well as value, so ResourceId and the
            ' parameter value must box to the same type to match.
            If apt.ResourceId.Equals(PractitionerID.Value) Then   'need to make sure we have appts for this practitioner (as this will loop through ALL periods given by the appointmentstorage object)
                ' Any appointment that is not Normal goes down the recurrence branch and is
                ' expanded from its RecurrenceInfo.
                If apt.Type = AppointmentType.Normal Then
                    ProcessApptCE(apt)
                Else
                    'for recurring, we dont show the occurrence if there is an exception made from that occurrence - in that case use the exceptions object to build the report
                    'therefore we have to do the same loop for both the occurrence and exception arrays
                    Dim calc As OccurrenceCalculator = OccurrenceCalculator.CreateInstance(apt.RecurrenceInfo)
                    ' The interval runs from the pattern's start to its end plus one appointment
                    ' length, so it spans the whole of an occurrence starting near the pattern's
                    ' end.
                    Dim occurences As AppointmentBaseCollection = calc.CalcOccurrences(New TimeInterval(apt.RecurrenceInfo.Start, apt.RecurrenceInfo.End + apt.Duration), apt)
                    Dim exceptions As AppointmentBaseCollection = apt.GetExceptions()
                    ' Example: a pattern with occurrences at indexes 0 to 4, an exception at index
                    ' 1 that was moved and one at index 3 of type DeletedOccurrence, sends
                    ' occurrences 0, 2 and 4 plus the moved exception to ProcessApptCE, and
                    ' nothing for index 3.
                    For c1 = 0 To occurences.Count - 1
                        Dim matchfound As Boolean = False
                        For c2 = 0 To exceptions.Count - 1
                            ' Occurrences and exceptions are matched on recurrence index, so an
                            ' exception replaces the occurrence it was made from, whatever day or
                            ' time it was moved to.
                            If DirectCast(occurences(c1), Appointment).RecurrenceIndex = DirectCast(exceptions(c2), Appointment).RecurrenceIndex Then
                                ' matchfound is set even for a deleted exception, which is what
                                ' keeps the deleted occurrence out; if more than one exception
                                ' carries the same index, each non-deleted one is added.
                                matchfound = True
                                If DirectCast(exceptions(c2), Appointment).Type <> AppointmentType.DeletedOccurrence Then
                                    ProcessApptCE(DirectCast(exceptions(c2), Appointment))
                                End If
                            End If
                        Next
                        If matchfound = False Then
                            ProcessApptCE(DirectCast(occurences(c1), Appointment))
                        End If
                    Next
                End If
            End If
        Next

        ' Fill runs only after the appointment rows exist, using each adapter's default query with
        ' no filter taken from the appointments.
        ClientTableAdapter2.Fill(AppointmentDayList2.Client)
        PhoneTableAdapter2.Fill(AppointmentDayList2.Phone)
        PhoneTypeTableAdapter2.Fill(AppointmentDayList2.PhoneType)
        AddressTableAdapter2.Fill(AppointmentDayList2.Address)
        AddressTypeTableAdapter2.Fill(AppointmentDayList2.AddressType)
        PostcodeTableAdapter2.Fill(AppointmentDayList2.Postcode)
        ReferralTableAdapter2.Fill(AppointmentDayList2.Referral)
        ReferrersTableAdapter2.Fill(AppointmentDayList2.Referrers)
        ItemsTableAdapter2.Fill(AppointmentDayList2.Items)
    End Sub

    ''' <summary>
    ''' Non-solo counterpart of ProcessCE: the same steps on the adapters numbered 1,
    ''' AppointmentDayList1 and ProcessAppt. The recurrence handling is duplicated, so a change to
    ''' one method needs the same change in the other.
    ''' </summary>
    Private Sub ProcessSQL(ByVal cn As String)
        AddressTableAdapter1.Connection.ConnectionString = cn
        PhoneTableAdapter1.Connection.ConnectionString = cn
        PhoneTypeTableAdapter1.Connection.ConnectionString = cn
        AddressTypeTableAdapter1.Connection.ConnectionString = cn
        ClientTableAdapter1.Connection.ConnectionString = cn
        ReferralTableAdapter1.Connection.ConnectionString = cn
        ReferrersTableAdapter1.Connection.ConnectionString = cn
        PostcodeTableAdapter1.Connection.ConnectionString = cn
        ItemsTableAdapter1.Connection.ConnectionString = cn

        For counter As Integer = 0 To schedulerStorage.Appointments.Count - 1
            Dim apt As Appointment = schedulerStorage.Appointments.Item(counter)
            If apt.ResourceId.Equals(PractitionerID.Value) Then   'need to make sure we have appts for this practitioner (as this will loop through ALL periods given by the appointmentstorage object)
                If apt.Type = AppointmentType.Normal Then
                    ProcessAppt(apt)
                Else
                    'for recurring, we dont show the occurrence if there is an exception made from that occurrence - in that case use the exceptions object to build the report
                    'therefore we have to do the same loop for both the occurrence and exception arrays
                    Dim calc As OccurrenceCalculator = OccurrenceCalculator.CreateInstance(apt.RecurrenceInfo)
                    Dim occurences As AppointmentBaseCollection = calc.CalcOccurrences(New TimeInterval(apt.RecurrenceInfo.Start, apt.RecurrenceInfo.End + apt.Duration), apt)
                    Dim exceptions As AppointmentBaseCollection = apt.GetExceptions()
                    For c1 = 0 To occurences.Count - 1
                        Dim matchfound As Boolean = False
                        For c2 = 0 To exceptions.Count - 1
                            ' As in ProcessCE, an exception replaces the occurrence with the same
                            ' recurrence index.
                            If DirectCast(occurences(c1), Appointment).RecurrenceIndex = DirectCast(exceptions(c2), Appointment).RecurrenceIndex Then
                                matchfound = True
                                If DirectCast(exceptions(c2), Appointment).Type <> AppointmentType.DeletedOccurrence Then
                                    ProcessAppt(DirectCast(exceptions(c2), Appointment))
                                End If
                            End If
                        Next
                        If matchfound = False Then
                            ProcessAppt(DirectCast(occurences(c1), Appointment))
                        End If
                    Next
                End If
            End If
        Next

        ' Same lookup fills as the solo path, after the rows are built.
        ClientTableAdapter1.Fill(AppointmentDayList1.Client)
        PhoneTableAdapter1.Fill(AppointmentDayList1.Phone)
        PhoneTypeTableAdapter1.Fill(AppointmentDayList1.PhoneType)
        AddressTableAdapter1.Fill(AppointmentDayList1.Address)
        AddressTypeTableAdapter1.Fill(AppointmentDayList1.AddressType)
        PostcodeTableAdapter1.Fill(AppointmentDayList1.Postcode)
        ReferralTableAdapter1.Fill(AppointmentDayList1.Referral)
        ReferrersTableAdapter1.Fill(AppointmentDayList1.Referrers)
        ItemsTableAdapter1.Fill(AppointmentDayList1.Items)
    End Sub

    Private Sub ApptBook_DailyReport_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
        ' The connection string comes from the connection of MPLicense.Config.getDBCommand and is
        ' passed to whichever path runs.
        Dim t1 As String = MPLicense.Config.getDBCommand.Connection.ConnectionString

        ' ToLower makes the test ignore case, so "Solo" or "SOLO" also takes the CE path.
        If My.Application.LANNEVEL.VersionType.ToLower = "solo" Then
            Me.DataSource = AppointmentDayList2
            ProcessCE(t1)
        Else
            ProcessSQL(t1)  'pick up connection string from configdbcommand
        End If
    End Sub

    ''' <summary>
    ''' A custom field's value, Nothing where the appointment's row holds DBNull (a booking with no referral or notes).
    ''' </summary>
    Private Shared Function Field(ByVal apt As Appointment, ByVal name As String) As Object
        Dim value As Object = apt.CustomFields(name)
        ' DBNull becomes Nothing, so the row setters below receive Nothing rather than DBNull for
        ' an empty column.
        Return If(IsDBNull(value), Nothing, value)
    End Function

    ''' <summary>
    ''' Adds one AppointmentDayList1.Appointments row for a normal appointment, occurrence or
    ''' exception. This date test is what trims a recurrence's full list of occurrences, and
    ''' appointments on other days, down to the report day.
    ''' </summary>
    Private Sub ProcessAppt(apt As Appointment)
        'get appt information out of custom fields and put inot datatablce 

        'only do this if the start date is equal to the appointment start date
        If apt.Start.Date.Equals(CDate(AppointmentDate.Value)) Then
            Dim appointments As AppointmentDayList.AppointmentsRow = AppointmentDayList1.Appointments.NewAppointmentsRow()
            With appointments
                .AppointmentCancelled = Field(apt, "AppointmentCancelled")
                .AppointmentDate = Field(apt, "AppointmentDate")
                ' Times come from the appointment itself rather than custom fields, so occurrence
                ' and exception rows carry their own start and end.
                .AppointmentEndTime = apt.End
                .AppointmentStartTime = apt.Start
                .ClientGUID = If(Field(apt, "ClientGUID"), Nothing)
                .AppointmentReferralGUID = If(Field(apt, "AppointmentReferralGUID"), Nothing)
                .AppointmentNotes = Field(apt, "AppointmentNotes")
                .AppointmentCreated = Field(apt, "AppointmentCreated")
                .AppointmentCreatedBy = Field(apt, "AppointmentCreatedBy")
                .ReminderSent = Field(apt, "ReminderSent")
                .ClientHasArrived = Field(apt, "ClientHasArrived")
                .AppointmentSMSReminder = Field(apt, "AppointmentSMSReminder")
                .AppointmentSMSReminderSent = Field(apt, "AppointmentSMSReminderSent")
                .AppointmentEmailReminder = Field(apt, "AppointmentEmailReminder")
                .AppointmentEmailReminderSent = Field(apt, "AppointmentEmailReminderSent")
                .AppointmentConfirmationLetter = Field(apt, "AppointmentConfirmationLetter")
                .AppointmentConfirmationLetterSent = Field(apt, "AppointmentConfirmationLetterSent")
                .AppointmentPhoneReminder = Field(apt, "AppointmentPhoneReminder")
                .AppointmentPhoneReminderSent = Field(apt, "AppointmentPhoneReminderSent")
                ' ResourceId is the value the caller already matched against the PractitionerID
                ' parameter.
                .PractitionerID = apt.ResourceId
                ' Every row is written as not all-day, whatever the appointment's own setting.
                .AllDay = False
                .StatusID = apt.StatusId
                ' TypeID keeps the appointment's AppointmentType, so a row records whether it came
                ' from a normal appointment, a computed occurrence or an exception.
                .TypeID = apt.Type
                .LabelID = apt.LabelId
                .AppointmentTypeID = Field(apt, "AppointmentTypeID")
                ' A fresh GUID is made for each row, so occurrences of one pattern get distinct
                ' keys and the value changes on every run.
                .AppointmentGUID = Guid.NewGuid
                .AppointmentInvoiced = Field(apt, "AppointmentInvoiced")
                .ConsultationType = apt.Location
            End With
            ' The row is added only once every field is set.
            AppointmentDayList1.Appointments.AddAppointmentsRow(appointments)
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as ProcessAppt, into AppointmentDayListCE rows of AppointmentDayList2; the two
    ''' field lists match line for line, so a field added to one needs adding to the other.
    ''' </summary>
    Private Sub ProcessApptCE(apt As Appointment)
        'get appt information out of custom fields and put inot datatablce 

        'only do this if the start date is equal to the appointment start date
        If apt.Start.Date.Equals(CDate(AppointmentDate.Value)) Then
            Dim appointments As AppointmentDayListCE.AppointmentsRow = AppointmentDayList2.Appointments.NewAppointmentsRow()
            With appointments
                .AppointmentCancelled = Field(apt, "AppointmentCancelled")
                .AppointmentDate = Field(apt, "AppointmentDate")
                .AppointmentEndTime = apt.End
                .AppointmentStartTime = apt.Start
                .ClientGUID = If(Field(apt, "ClientGUID"), Nothing)
                .AppointmentReferralGUID = If(Field(apt, "AppointmentReferralGUID"), Nothing)
                .AppointmentNotes = Field(apt, "AppointmentNotes")
                .AppointmentCreated = Field(apt, "AppointmentCreated")
                .AppointmentCreatedBy = Field(apt, "AppointmentCreatedBy")
                .ReminderSent = Field(apt, "ReminderSent")
                .ClientHasArrived = Field(apt, "ClientHasArrived")
                .AppointmentSMSReminder = Field(apt, "AppointmentSMSReminder")
                .AppointmentSMSReminderSent = Field(apt, "AppointmentSMSReminderSent")
                .AppointmentEmailReminder = Field(apt, "AppointmentEmailReminder")
                .AppointmentEmailReminderSent = Field(apt, "AppointmentEmailReminderSent")
                .AppointmentConfirmationLetter = Field(apt, "AppointmentConfirmationLetter")
                .AppointmentConfirmationLetterSent = Field(apt, "AppointmentConfirmationLetterSent")
                .AppointmentPhoneReminder = Field(apt, "AppointmentPhoneReminder")
                .AppointmentPhoneReminderSent = Field(apt, "AppointmentPhoneReminderSent")
                .PractitionerID = apt.ResourceId
                .AllDay = False
                .StatusID = apt.StatusId
                .TypeID = apt.Type
                .LabelID = apt.LabelId
                .AppointmentTypeID = Field(apt, "AppointmentTypeID")
                .AppointmentGUID = Guid.NewGuid
                .AppointmentInvoiced = Field(apt, "AppointmentInvoiced")
                .ConsultationType = apt.Location
            End With
            AppointmentDayList2.Appointments.AddAppointmentsRow(appointments)
        End If
    End Sub

End Class
