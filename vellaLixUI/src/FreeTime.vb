' Searches for open booking slots of a chosen length inside practitioners' working hours at one
' location, and returns the slot the user picks. The constructor receives two scheduler storages:
' one holds working-time blocks, the other holds existing bookings, resources and location labels.
' Clicking load validates the input. It then walks the working-time blocks in the date range, for
' one practitioner or for each visible resource, and asks a free-time calculator that ignores
' cancelled bookings for successive gaps; the gaps are merged into one DataTable bound to the
' grid. The create button stores the focused row's start, end and practitioner in properties and
' closes with OK.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Tools
Imports DevExpress.XtraEditors.Controls
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter

Public Class FreeTime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the gaps for the practitioner currently being processed; it is replaced with a new
    ''' collection for each practitioner before its rows are appended to the table.
    ''' </summary>
    Dim _allFreeAppointments As TimeIntervalCollection
    Dim _findButtonClicked As Boolean = False   'Used to determine appropriate message if no Appts are available

    'Property Page receives both Appt Storages
    '_workTimesStorage is used for the 'Working Times'
    '_existingAppointmentsStorage is used for existing Bookings and also Appt creation. 
    Dim _workTimesStorage As DevExpress.XtraScheduler.SchedulerStorage
    Dim _existingAppointmentsStorage As DevExpress.XtraScheduler.SchedulerStorage
    ''' <summary>
    ''' Accumulates rows across practitioners; it is reset to Nothing at each search, so
    ''' AddToDataTable creates it again from the first non-empty batch.
    ''' </summary>
    Dim freeApptDatatable As DataTable
    Dim _practitionerID As Integer
    ''' <summary>
    ''' Index of the chosen label in the full existing-appointments label list, not the filtered
    ''' list; it is compared with each working-time appointment's LabelId.
    ''' </summary>
    Dim _locationid As Integer
    Dim _startTime As Date
    Dim _endTime As Date

#Region "Scheduler Storages"
    Sub New(ByVal WorkTimesStorage As SchedulerStorage, ByVal ExistingAppointmentsStorage As SchedulerStorage, _
            ByVal PractitionerID As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Store selected Working times appt storage
        _existingAppointmentsStorage = ExistingAppointmentsStorage
        ' Store Free Time 'Working times' appt storage
        _workTimesStorage = WorkTimesStorage
        ' Both dropdowns are first bound to the full storage; the location dropdown is rebound to
        ' the filtered storage once that exists.
        ddLocation.Storage = _existingAppointmentsStorage
        ddPractitioner.Storage = _existingAppointmentsStorage
        ' Zero means no preselection, so the first practitioner item is taken; this needs the list
        ' to hold at least one item.
        If PractitionerID = 0 Then
            ddPractitioner.EditValue = CType(ddPractitioner.Properties.Items(0), ComboBoxItem).Value
        Else
            ddPractitioner.EditValue = PractitionerID
        End If
        ' When only one practitioner is listed, that one is forced whatever ID was passed in.
        If ddPractitioner.Properties.Items.Count = 1 Then ddPractitioner.EditValue = CType(ddPractitioner.Properties.Items(0), ComboBoxItem).Value
        ' Get all Active practitioners into the dd of Practitioners
        Dim dtr As IdpPractitionerListDataAdapter = DataAdapterFactory.GetdpPractitionerListDataAdapter
        Dim ds As dpPractitionerListDataSet = New dpPractitionerListDataSet
        dtr.Fill(ds, True)
        With ddPractitioner1
            .DataSource = ds.Users
            .ValueMember = ds.Users.UserIDColumn.ColumnName
            .DisplayMember = ds.Users.UserFullNameColumn.ColumnName
        End With

        ' Must run before the location dropdown is rebound and before GetFilteredLabelIndex is
        ' called, since both read filteredStorage.
        PrepareFilteredStorage(_existingAppointmentsStorage)

        ddLocation.Storage = filteredStorage

        Dim FirstLocationLabel As AppointmentLabel = ExistingAppointmentsStorage.Appointments.Labels(0)
        ' The default location is the first label of the full storage, found again by its position
        ' in the filtered list, or the first active label when that one is inactive.
        Dim FirstFilteredLabelIndex As Integer = GetFilteredLabelIndex(FirstLocationLabel)
        ' IndexOf returns -1 when the first full-storage label was filtered out, and the first
        ' remaining label is used instead.
        If FirstFilteredLabelIndex < 0 Then FirstFilteredLabelIndex = 0

        ' The filtered storage holds the same label objects as the full one, so
        ' ddLocation_EditValueChanged can map this label back to its full-list index.
        ddLocation.Label = filteredStorage.Appointments.Labels(FirstFilteredLabelIndex)
        dteStart.DateTime = Today
        ' The default window runs from today to 14 days ahead; starting on the 1st, the end date
        ' is the 15th.
        dteEnd.DateTime = DateAdd(DateInterval.Day, 14, Today)
        rgrpDuration.EditValue = 60
        txtDurationOther.Enabled = False
        ' Cancel is the default, so closing by any route other than the create button reports
        ' Cancel to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' A working-time block counts only when both its ResourceId and its LabelId match. With
    ''' PractitionerID 0, each visible resource is searched in turn and its gaps are added to the
    ''' table under its own ID.
    ''' </summary>
    Private Sub GetAllFreeAppointments(ByVal Interval As TimeInterval, ByVal DurationOfAppt As TimeSpan, ByVal PractitionerID As Integer, ByVal LocationID As Integer)
        'First get the Working Times appts
        'for each Resource, get the Working Times appt (or appts) from the XtraScheduler class
        If PractitionerID = 0 Then

            For Each itm2 As Resource In _existingAppointmentsStorage.Resources.Items
                If itm2.Visible Then
                    PractitionerID = CInt(itm2.Id)
                    _allFreeAppointments = New TimeIntervalCollection()

                    ' Each matching block in the range is searched on its own, and its gaps are
                    ' appended to the same collection.
                    For Each itm As Appointment In _workTimesStorage.GetAppointments(Interval)
                        If itm.ResourceId.Equals(PractitionerID) Then
                            If itm.LabelId.Equals(LocationID) Then
                                _allFreeAppointments = FindInterval(_existingAppointmentsStorage.Resources.GetResourceById(PractitionerID), _
                                                            New TimeInterval((itm.Start), (itm.End)), DurationOfAppt, _allFreeAppointments)
                            End If
                        End If
                    Next
                    AddToDataTable(_allFreeAppointments, PractitionerID)
                End If
            Next
        Else
            _allFreeAppointments = New TimeIntervalCollection()
            For Each itm As Appointment In _workTimesStorage.GetAppointments(Interval)
                If itm.ResourceId.Equals(PractitionerID) Then
                    If itm.LabelId.Equals(LocationID) Then
                        _allFreeAppointments = FindInterval(_existingAppointmentsStorage.Resources.GetResourceById(PractitionerID), _
                                                    New TimeInterval((itm.Start), (itm.End)), DurationOfAppt, _allFreeAppointments)
                    End If
                End If
            Next
            AddToDataTable(_allFreeAppointments, PractitionerID)
        End If

    End Sub

    ''' <summary>
    ''' Converts the gaps into rows tagged with the practitioner; later batches are merged in, so an
    ''' "(Any)" search yields one table holding every practitioner's rows.
    ''' </summary>
    Private Sub AddToDataTable(ByVal allFreeAppointments As TimeIntervalCollection, ByVal PractitionerID As Integer)
        If _allFreeAppointments.Count = 0 Then Exit Sub
        Dim pres As New toDataTable(Of DevExpress.XtraScheduler.TimeInterval)
        If IsNothing(freeApptDatatable) Then
            freeApptDatatable = pres.ToDataTable(allFreeAppointments, PractitionerID)
        Else
            freeApptDatatable.Merge(pres.ToDataTable(allFreeAppointments, PractitionerID))
        End If
    End Sub

    ''' <summary>
    ''' Asks the calculator for the earliest gap of the requested length inside the window, then
    ''' moves the window start to that gap's end and asks again. For a block from 9:00 to 17:00
    ''' where the first gap found ends at 10:00, the next pass searches 10:00 to 17:00.
    ''' </summary>
    Private Function FindInterval(ByVal resource As Resource, ByVal interval As TimeInterval, _
        ByVal duration As TimeSpan, ByVal FreeTimes As TimeIntervalCollection) As TimeIntervalCollection
        'Collects the free intervals of the given duration within the working time interval for the resource
        Dim calculator As FreeTimeCalculator = New vellaLixFreeTimeCalculator(_existingAppointmentsStorage)
        Dim searchToTime As DateTime = interval.End
        Dim source As TimeInterval
        Do
            ' The search stops when the window is empty or reversed, or when either bound is
            ' MinValue.
            If interval.End <= interval.Start OrElse interval.Start = DateTime.MinValue OrElse interval.[End] = DateTime.MinValue Then
                Exit Do
            End If
            source = calculator.FindFreeTimeInterval(interval, resource, duration, True)
            If Not IsNothing(source) Then
                ' Results whose start or end is MinValue are not added.
                If Not source.Start.Equals(DateTime.MinValue) Then
                    If Not source.[End].Equals(DateTime.MinValue) Then
                        FreeTimes.Add(source)
                    End If
                End If
            End If
            ' The end is reset to the block's original end so that only the start advances on each
            ' pass.
            interval.Start = source.[End]
            interval.[End] = searchToTime
        Loop
        Return FreeTimes
    End Function

    ''' <summary>
    ''' The radio value is in minutes, and -1 selects the "Other" spin edit; 60 gives one hour, and
    ''' Other with 45 gives 45 minutes.
    ''' </summary>
    Public ReadOnly Property Duration() As TimeSpan
        Get
            If CInt(rgrpDuration.EditValue) <> -1 Then
                Return (New TimeSpan(0, CInt(rgrpDuration.EditValue), 0))
            Else
                Return (New TimeSpan(0, CInt(txtDurationOther.EditValue), 0))
            End If
        End Get
    End Property

    Public ReadOnly Property PractitionerID() As Integer
        Get
            Return _practitionerID
        End Get
    End Property

    Public Property LocationID() As Integer
        Get
            Return _locationid
        End Get
        Set(ByVal value As Integer)
            _locationid = value
        End Set
    End Property

    Public ReadOnly Property StartTime() As Date
        Get
            Return _startTime
        End Get
    End Property

    Public ReadOnly Property EndTime() As Date
        Get
            Return _endTime
        End Get
    End Property

    Private filteredStorage As SchedulerStorage
    ''' <summary>
    ''' Copies every label whose display name does not end with "(Inactive)" into a new storage,
    ''' which is used only to feed the location dropdown.
    ''' </summary>
    Private Sub PrepareFilteredStorage(ByVal storagetmp As SchedulerStorage)
        filteredStorage = New SchedulerStorage()
        filteredStorage.Appointments.Labels.Clear()

        Dim lbl As AppointmentLabel
        For Each lbl In storagetmp.Appointments.Labels
            If Not lbl.DisplayName.EndsWith("(Inactive)") Then
                filteredStorage.Appointments.Labels.Add(lbl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Narrows the appointments the base calculator treats as busy, so cancelled bookings do not
    ''' block time.
    ''' </summary>
    Public Class vellaLixFreeTimeCalculator
        Inherits DevExpress.XtraScheduler.Tools.FreeTimeCalculator

        Public Sub New(ByVal ss As SchedulerStorage)

            MyBase.New(ss)

        End Sub

        ' Only return Appts that are not cancelled
        Protected Overrides Function GetAppointments(ByVal interval As TimeInterval, ByVal resource As Resource) As AppointmentBaseCollection
            Dim baseCollection As AppointmentBaseCollection = MyBase.GetAppointments(interval, resource)
            Return baseCollection.FindAll(AddressOf RequiredApt)
        End Function

        ''' <summary>
        ''' Object.Equals against a boxed True keeps an appointment whose cancelled field is
        ''' missing, Nothing or False.
        ''' </summary>
        Private Shared Function RequiredApt(ByVal apt As Appointment) As Boolean
            If Object.Equals(apt.CustomFields("AppointmentCancelled"), True) Then
                Return False
            End If
            Return True
        End Function

    End Class


#End Region


    'The free time button shows now the current practitioner or every practitioner.
    'depending on what has been selected in "Practitioner" and clicking btnLoad, it will show this in the Grid
    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoad.Click


        'Ready flags to indicate which message to display - this likes with the CustomDrawEmptyForeground event handler

        If Not ValidInput() Then
            Exit Sub
        End If

        ' Cleared so that results from an earlier search are not merged into the new one.
        freeApptDatatable = Nothing
        ' The "(Any)" text selects all-practitioner mode, in which the grid shows the practitioner
        ' column and groups by practitioner, then by date.
        If ddPractitioner.Text = "(Any)" Then
            _practitionerID = 0
            colPractitionerID.Visible = True
            colPractitionerID.GroupIndex = 0
            colStartDate.GroupIndex = 1
            ' Both ends are cut to midnight, and the interval runs to the end of the chosen end
            ' date.
            GetAllFreeAppointments(New TimeInterval(dteStart.DateTime.Date, dteEnd.DateTime.Date.AddDays(1)), Duration, 0, _locationid)
        Else
            ' For a single practitioner the grid groups by date only and hides the practitioner
            ' column.
            _practitionerID = ddPractitioner.EditValue
            colPractitionerID.GroupIndex = -1
            colStartDate.GroupIndex = 0
            colPractitionerID.Visible = False
            GetAllFreeAppointments(New TimeInterval(dteStart.DateTime.Date, dteEnd.DateTime.Date.AddDays(1)), Duration, _practitionerID, _locationid)
        End If

        ' When no gaps were found the table stays Nothing, and the grid shows the empty-foreground
        ' message.
        GridControl1.DataSource = freeApptDatatable

        ' Switches the empty-grid text from the prompt to the no-results message.
        _findButtonClicked = True

    End Sub


    'Form validation before searching for free time
    Private Function ValidInput() As Boolean

        If IsNothing(ddPractitioner.EditValue) Then
            XtraMessageBox.Show("Please select a Practitioner", "vellaLix - Validation", _
                MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End If

        If IsNothing(_locationid) OrElse _locationid < 0 Then
            XtraMessageBox.Show("Please select a Location", "vellaLix - Validation", _
                MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End If

        If dteStart.DateTime.Equals(DateTime.MinValue) Then
            XtraMessageBox.Show("Please select a Start Date for your search", "vellaLix - Validation", _
                MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End If

        If dteEnd.DateTime.Equals(DateTime.MinValue) Then
            XtraMessageBox.Show("Please select an End Date for your search", "vellaLix - Validation", _
                MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End If

        ' An end date equal to the start date passes, and the search still covers that whole day
        ' because the interval end is extended by one day.
        If dteEnd.DateTime < dteStart.DateTime Then
            XtraMessageBox.Show("End Date must be later than the Start Date", "vellaLix - Validation", _
                MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End If

        ' An "Other" duration must be at least one minute.
        If CInt(rgrpDuration.EditValue) = -1 AndAlso CInt(txtDurationOther.EditValue) < 1 Then
            XtraMessageBox.Show("When selecting 'Other' duration, please ensure that the duration figure is set to more than 0 minutes", "vellaLix - Validation", _
                MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Choosing Other resets the spin edit to 0, which ValidInput rejects until a positive value is
    ''' entered.
    ''' </summary>
    Private Sub rgrpDuration_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rgrpDuration.EditValueChanged
        'enable or disable OtherDuration spinedit according to value of rgrp
        If CInt(rgrpDuration.EditValue) = -1 Then
            'value = "Other"
            txtDurationOther.EditValue = 0
            txtDurationOther.Enabled = True
        Else
            txtDurationOther.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The same label object can sit at different positions in the two lists. With a full list of
    ''' A, B (Inactive), C, label C is at index 1 here but at index 2 in the full list.
    ''' </summary>
    Private Function GetFilteredLabelIndex(ByVal lbl As AppointmentLabel) As Integer
        Return filteredStorage.Appointments.Labels.IndexOf(lbl)
    End Function

    Private Function GetActualLabelIndex(ByVal lbl As AppointmentLabel) As Integer
        Return _existingAppointmentsStorage.Appointments.Labels.IndexOf(lbl)
    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The location ID becomes the label's index in the full list; nothing changes while no label
    ''' is selected.
    ''' </summary>
    Private Sub ddLocation_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddLocation.EditValueChanged

        If Not IsNothing(ddLocation.Label) Then
            Dim idx As Integer = GetActualLabelIndex(ddLocation.Label)
            _locationid = idx
        End If

    End Sub


    ''' <summary>
    ''' Draws text over an empty grid; _findButtonClicked picks between the no-results message and
    ''' the prompt.
    ''' </summary>
    Private Sub GridView1_CustomDrawEmptyForeground(ByVal sender As Object, _
   ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) _
   Handles GridView1.CustomDrawEmptyForeground
        If CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).RowCount > 0 Then Exit Sub
        If _findButtonClicked = True Then
            Dim EmptyText As String = "No Appointments are available for the dates selected"
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim vi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo = View.GetViewInfo()
            Using f As New Font("Tahoma", 10, FontStyle.Regular)
                Dim r As Rectangle = vi.ViewRects.EmptyRows
                e.Graphics.DrawString(EmptyText, f, Brushes.Black, r)
            End Using
        Else
            Dim EmptyText As String = "Click 'Find Free Time' to display available Appointments"
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim vi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo = View.GetViewInfo()
            Using f As New Font("Tahoma", 10, FontStyle.Regular)
                Dim r As Rectangle = vi.ViewRects.EmptyRows
                e.Graphics.DrawString(EmptyText, f, Brushes.Black, r)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' After the grouping changes, passing -1 expands all group rows, so the grouped slots are
    ''' visible without clicking.
    ''' </summary>
    Private Sub GridView1_EndGrouping(ByVal sender As Object, _
          ByVal e As EventArgs) Handles GridView1.EndGrouping
        If DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount > 0 Then
            DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView). _
                SetRowExpanded(-1, True)
        End If
    End Sub

    ''' <summary>
    ''' The focused row's cells are exposed to the caller through StartTime, EndTime and
    ''' PractitionerID, and the dialog closes with OK.
    ''' </summary>
    Private Sub ddCreateAppt_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddCreateAppt.ButtonClick
        _startTime = GridView1.GetFocusedRowCellValue(colStart)
        _endTime = GridView1.GetFocusedRowCellValue(colEnd)
        _practitionerID = GridView1.GetFocusedRowCellValue(colPractitionerID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

End Class
