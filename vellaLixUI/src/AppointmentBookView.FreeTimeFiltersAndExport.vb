' Draws and filters the appointment book around two scheduler storages:
' AvailableHoursSchedulerStorage holds each practitioner's available-hours blocks, and
' SchedulerStorage1 holds the booked appointments. Day-view all-day cells compare the two to show
' location abbreviations, colours and booked/available hour totals. Time cells are greyed outside
' work time, and resources are hidden on days with no availability. The free-time dialog passes a
' chosen slot through the _newAppt fields before an appointment is created. Cancelled appointments
' are hidden through the shared HideCancelled flag, drags and resizes can require confirmation,
' and appointments can be exported per practitioner to .ics files or Google Calendar or printed as
' a waiting list.
Partial Public Class AppointmentBookView

  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  Implements MPPresenter.IAppointmentBook

  Implements MPPresenter.IAppointmentsReminders

  Implements MPPresenter.IPractitionerSchedule


#Region " Available Calendars "

  ''' <summary>
  ''' Paints each resource's all-day cell for one day from its availability blocks. It builds one
  ''' tooltip line per block and a "/"-joined string of location abbreviations. It fills the cell
  ''' with the first block's location colour, or with a horizontal gradient to a later block's
  ''' colour when there are two or more blocks. Cells with no blocks are drawn with a dark red "Not
  ''' Available".
  ''' </summary>
  Private Sub schAppointments_CustomDrawDayViewAllDayArea(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.CustomDrawObjectEventArgs) Handles schAppointments.CustomDrawDayViewAllDayArea
    Dim DV As DevExpress.XtraScheduler.Drawing.AllDayAreaCell
    Dim resourceId As Integer
    ' If reading the cell or its resource id fails for any reason, the cell gets default drawing
    ' and nothing else.
    Try
      DV = e.ObjectInfo
      resourceId = DV.Resource.Id
    Catch ex As Exception
      e.DrawDefault()
      e.Handled = True
      Exit Sub
    End Try

    Dim apptText As String
    Dim onerow As String
    Dim toolTipText As String
    Dim st As Date
    Dim nd As Date
    Dim ct As Integer = 0
    Dim location As String
    Dim locationAbbrev As String
    Dim locationColorStart As Color = Color.Empty
    Dim locationColorEnd As Color = Color.Empty

    Dim apt As DevExpress.XtraScheduler.Appointment

    ' The search window runs from midnight of the cell's date to the next midnight, so it covers
    ' exactly one day.
    Dim AvailableHours As Date = DV.Interval.Start.Date
    Dim nextday As Date = DateAdd(DateInterval.Day, 1, AvailableHours)
    apptText = ""
    ct = 0
    Dim FreetimeText As String = ""

    For Each apt In Me.AvailableHoursSchedulerStorage.GetAppointments(AvailableHours, nextday)
      ' Only blocks belonging to this cell's resource count, and ct counts them; the block's
      ' LabelId is used as the location id for every lookup below.
      If apt.ResourceId.Equals(resourceId) Then
        location = Me._locationList.Locations.FindByLocationID(apt.LabelId).Location
        st = apt.Start
        nd = apt.End
        onerow = String.Format("{0} - {1} > {2}", location, st.ToShortTimeString, nd.ToShortTimeString)
        locationAbbrev = ""
        If Not Me._locationList.Locations.FindByLocationID(apt.LabelId).IsLocationAbbreviationNull() Then
          locationAbbrev = Me._locationList.Locations.FindByLocationID(apt.LabelId).LocationAbbreviation
        End If
        ' The first block starts both strings and supplies the start colour. Each later block is
        ' appended after a line break and a "/", and the first later block with a non-null colour
        ' supplies the end colour. For example, blocks at locations abbreviated "N" and "S" give
        ' "N/S".
        If ct > 0 Then
          apptText = apptText + ControlChars.CrLf + onerow
          FreetimeText = FreetimeText + "/" + locationAbbrev
          If locationColorEnd.Equals(Color.Empty) AndAlso Not (Me._locationList.Locations.FindByLocationID(apt.LabelId).IsLocationColourNull()) Then
            locationColorEnd = Color.FromArgb(_locationList.Locations.FindByLocationID(apt.LabelId).LocationColour)
          End If
        Else
          apptText = apptText + onerow
          FreetimeText = locationAbbrev
          If locationColorStart.Equals(Color.Empty) AndAlso Not Me._locationList.Locations.FindByLocationID(apt.LabelId).IsLocationColourNull() Then
            locationColorStart = Color.FromArgb(_locationList.Locations.FindByLocationID(apt.LabelId).LocationColour)
          End If
        End If
        ct = ct + 1
      End If
    Next

    ' Default drawing runs first so the fills and text below are painted over it rather than
    ' replaced by it.
    e.DrawDefault()

    DV.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
    ' onerow always contains " - ", so apptText is empty only when no block matched this resource.
    If Not apptText = String.Empty Then

      Dim resource As DevExpress.XtraScheduler.Resource
      Dim interval As DevExpress.XtraScheduler.TimeInterval
      resource = DV.Resource
      interval = DV.Interval
      ' The tooltip lists the block lines and then appends the booked/available/total summary.
      toolTipText = CalcRemainingFreeTime(interval, resource)

      DV.ToolTipText = apptText + toolTipText
      ' No Case Else is needed: reaching this point means ct is at least 1.
      Select Case ct
        Case 1
          'Use the Cache to fill the rectangle
          DV.Cache.FillRectangle(DV.Cache.GetSolidBrush(locationColorStart), DV.ContentBounds)

        Case Is > 1
          Dim siteColorBrush As Brush = DV.Cache.GetGradientBrush(DV.ContentBounds, locationColorStart, locationColorEnd, Drawing2D.LinearGradientMode.Horizontal)
          DV.Cache.FillRectangle(siteColorBrush, DV.ContentBounds)

      End Select

      ' Setting Handled stops the scheduler from drawing the cell again over the custom text.
      e.Cache.DrawString(FreetimeText, DV.Appearance.Font, Brushes.DarkGreen, e.Bounds, DV.Appearance.TextOptions.GetStringFormat())
      e.Handled = True
    Else
      e.Cache.DrawString("Not Available", DV.Appearance.Font, Brushes.DarkRed, e.Bounds, DV.Appearance.TextOptions.GetStringFormat())
      e.Handled = True
    End If
  End Sub

  ''' <summary>
  ''' Summarises one resource's load over the cell's interval. Non-cancelled bookings from
  ''' SchedulerStorage1 and availability blocks from AvailableHoursSchedulerStorage are each
  ''' narrowed to the single resource, and each set's covered time is measured with
  ''' IntervalLoadRatioCalculator. Available hours are availability minus bookings. For example, 8
  ''' hours of blocks and 2.5 hours booked give "2.5 hrs booked", "5.5 hrs available", "8 hrs
  ''' Total".
  ''' </summary>
  Private Function CalcRemainingFreeTime(ByVal interval As DevExpress.XtraScheduler.TimeInterval, ByVal resource As DevExpress.XtraScheduler.Resource) As String
    Dim appts As DevExpress.XtraScheduler.AppointmentBaseCollection
    Dim RequiredAppointmentsCollection As DevExpress.XtraScheduler.AppointmentBaseCollection
    appts = Me.SchedulerStorage1.GetAppointments(interval)
    ' Cancelled appointments are removed before filtering, so they never count as booked time.
    RequiredAppointmentsCollection = appts.FindAll(AddressOf AppointmentBookView.RequiredApt)

    Dim availableAppts As DevExpress.XtraScheduler.AppointmentBaseCollection
    availableAppts = Me.AvailableHoursSchedulerStorage.GetAppointments(interval)

    ' Both filters use the same one-item resource collection, so each DestinationCollection holds
    ' only this resource's appointments.
    Dim resources As New DevExpress.XtraScheduler.ResourceBaseCollection
    resources.Add(resource)
    Dim fielteredResources As New DevExpress.XtraScheduler.Native.ResourcesAppointmentsFilter(resources)
    fielteredResources.Process(RequiredAppointmentsCollection)

    Dim filteredAvailable As New DevExpress.XtraScheduler.Native.ResourcesAppointmentsFilter(resources)
    filteredAvailable.Process(availableAppts)

    Dim calculator As New DevExpress.XtraScheduler.Tools.IntervalLoadRatioCalculator(interval, fielteredResources.DestinationCollection)
    calculator.Calculate()

    Dim Availablecalculator As New DevExpress.XtraScheduler.Tools.IntervalLoadRatioCalculator(interval, filteredAvailable.DestinationCollection)
    Availablecalculator.Calculate()
    ' Placeholder {1} is a newline and comes first, so the summary starts on a new line after the
    ' block lines. If bookings exceed availability, the available figure is negative.
    Return String.Format("{1}{0} hrs booked{1}{2} hrs available{1}{3} hrs Total", calculator.TotalUsedTime.TotalHours, ControlChars.NewLine, Availablecalculator.TotalUsedTime.TotalHours - calculator.TotalUsedTime.TotalHours, Availablecalculator.TotalUsedTime.TotalHours)

  End Function

  ''' <summary>
  ''' FindAll predicate: an appointment is excluded only when its AppointmentCancelled field equals
  ''' Boolean True. A missing or Nothing field counts as required.
  ''' </summary>
  Private Shared Function RequiredApt(ByVal apt As DevExpress.XtraScheduler.Appointment) As Boolean
    If Object.Equals(apt.CustomFields("AppointmentCancelled"), True) Then Return False
    Return True
  End Function

#End Region

#Region " New Appointments "

  ''' <summary>
  ''' Opens the FreeTime dialog over both storages, optionally preset to a practitioner (0 when
  ''' omitted). On OK, the chosen start, end, practitioner and location are stored, and
  ''' _newApptTimesAreKnown is set, before the scheduler jumps to that date and CreateAppointment is
  ''' called. Any other result leaves those fields untouched.
  ''' </summary>
  Private Sub ShowFreeTimeForm(Optional ByVal PractitionerID As Integer = 0)
    Using _frm As New FreeTime(Me.AvailableHoursSchedulerStorage, Me.SchedulerStorage1, PractitionerID)
      Dim _result As DialogResult = _frm.ShowDialog
      If _result = Windows.Forms.DialogResult.OK Then
        Me._newApptTimesAreKnown = True
        Me._newApptStart = _frm.StartTime
        Me._newApptEnd = _frm.EndTime
        Me._newApptPractitioner = _frm.PractitionerID
        Me._newApptLocation = _frm.LocationID
        Me.schAppointments.GoToDate(Me._newApptStart.Date)
        Me.schAppointments.CreateAppointment(False, False)
      End If
    End Using
  End Sub

  Private Sub mnuItmFreeTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItmFreeTime.Click
    ' The menu item presets the dialog with _apptDayPrintPractitionerid, while the ribbon button
    ' below passes no practitioner.
    Me.ShowFreeTimeForm(Me._apptDayPrintPractitionerid)
  End Sub

  Private Sub barbtnitmFreeTime_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmFreeTime.ItemClick
    Me.ShowFreeTimeForm()
  End Sub

#End Region

#Region " Day B4 Schedule View "

  ''' <summary>
  ''' Runs only while the ShowAvailablePractitionersOnly setting is on. In day view, a resource
  ''' stays visible only if it has an availability block of positive length in the 24 hours from
  ''' SelectedDate; otherwise it is hidden and cancelled. In other views every resource is made
  ''' visible.
  ''' </summary>
  Private Sub SchedulerStorage1_FilterResource(ByVal sender As System.Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectCancelEventArgs)
    If My.MyApplication.LANNEVEL.ShowAvailablePractitionersOnly Then
      If Me.schAppointments.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Day Then

        Try
          Dim appts As DevExpress.XtraScheduler.TimeIntervalCollection
          Dim resourceAvailable As Boolean = False

          appts = New DevExpress.XtraScheduler.TimeIntervalCollection

          Dim id As Integer = CInt(CType(e.Object, DevExpress.XtraScheduler.Resource).Id)
          ' TimeSpan(1, 0, 0, 0) is one day, so the check covers SelectedDate through to the
          ' following midnight when SelectedDate starts at midnight.
          Dim intval As New DevExpress.XtraScheduler.TimeInterval(Me.SelectedDate, New TimeSpan(1, 0, 0, 0))


          ' Retrieve all appointments for the days specified by the
          ' TimeInterval object.
          For Each apt As DevExpress.XtraScheduler.Appointment In AvailableHoursSchedulerStorage.GetAppointments(intval)
            If apt.ResourceId.Equals(id) Then
              ' Zero-length blocks do not make a resource available; the first qualifying block
              ' ends the search.
              If apt.Duration.TotalMinutes > 0 Then
                resourceAvailable = True
                Exit For
              End If
            End If
          Next

          ' Visible and Cancel are set together, so the resource is either shown and kept or
          ' hidden and filtered out.
          CType(e.Object, DevExpress.XtraScheduler.Resource).Visible = resourceAvailable
          e.Cancel = Not resourceAvailable
        Catch ex As Exception
          'do nothing - there has been a problem determining availability
        End Try
      Else
        CType(e.Object, DevExpress.XtraScheduler.Resource).Visible = True
      End If
    End If
  End Sub

#End Region

#Region " Week Schedule View "

  ''' <summary>
  ''' Gives non-work-time cells of real resources a light grey background, and paints selected cells
  ''' bisque with a grey border instead of the default drawing.
  ''' </summary>
  Private Sub schAppointments_CustomDrawTimeCell(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.CustomDrawObjectEventArgs) Handles schAppointments.CustomDrawTimeCell

    Dim viewInfo As DevExpress.XtraScheduler.Drawing.SchedulerViewCellBase
    viewInfo = TryCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.SchedulerViewCellBase)
    If Not viewInfo Is Nothing Then
      If TypeOf viewInfo Is DevExpress.XtraScheduler.Drawing.TimeCell Then
        If Not CType(viewInfo, DevExpress.XtraScheduler.Drawing.TimeCell).Resource Is DevExpress.XtraScheduler.Resource.Empty Then
          If Not CType(viewInfo, DevExpress.XtraScheduler.Drawing.TimeCell).IsWorkTime Then

            ' When the binding source has no data source, the handler returns here, before the
            ' selection highlight below is drawn.
            If Me.VwAvailableCalendarsBindingSource.DataSource Is Nothing Then Exit Sub
            Dim m_Available As vwAvailableCalendarsDataSet = DirectCast(Me.VwAvailableCalendarsBindingSource.DataSource, vwAvailableCalendarsDataSet)
            Dim resourceId As Integer = CType(viewInfo, DevExpress.XtraScheduler.Drawing.TimeCell).Resource.Id

            viewInfo.Appearance.BackColor = Color.LightGray
          End If
        End If
      End If
    End If

    ' Selected cells skip default drawing entirely because Handled is set.
    If CType(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.SelectableIntervalViewInfo).Selected Then
      e.Graphics.FillRectangle(Brushes.Bisque, e.Bounds)
      e.Graphics.DrawRectangle(Pens.Gray, e.Bounds)
      e.Handled = True
    End If
  End Sub

#End Region

#Region " Show Available Only "

  ''' <summary>
  ''' While "show available only" is checked, the manual resource list is disabled. The shared
  ''' setting read by SchedulerStorage1_FilterResource is updated to match.
  ''' </summary>
  Private Sub chkShowAvailableOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowAvailableOnly.CheckedChanged
    Me.ResourcesCheckedListBoxControl1.Enabled = Not Me.chkShowAvailableOnly.Checked
    My.MyApplication.LANNEVEL.ShowAvailablePractitionersOnly = Me.chkShowAvailableOnly.Checked
  End Sub

#End Region

  Private Sub ddPhone_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddPhone.ButtonClick
    ' Phone numbers are fetched for the focused waiting-list row's client GUID. The same column's
    ' display text becomes the message box caption.
    Dim phnos As String = Me.presenter.GetPhoneNos(Me.gvWaitList.GetFocusedRowCellValue(Me.colClientGUID), True)
    Dim caption As String = Me.gvWaitList.GetFocusedRowCellDisplayText(Me.colClientGUID)
    DevExpress.XtraEditors.XtraMessageBox.Show(phnos, caption, MessageBoxButtons.OK, MessageBoxIcon.None)
    Exit Sub
  End Sub

  ''' <summary>
  ''' When HideCancelled is set, an appointment is filtered out if its AppointmentCancelled field
  ''' converts to True. CBool turns a Nothing field into False, so such appointments stay visible.
  ''' </summary>
  Private Sub SchedulerStorage1_FilterAppointment(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectCancelEventArgs) Handles SchedulerStorage1.FilterAppointment
    If Me.HideCancelled Then
      If Not IsNothing(CType(e.Object, DevExpress.XtraScheduler.Appointment).CustomFields) Then
        If CBool(CType(e.Object, DevExpress.XtraScheduler.Appointment).CustomFields("AppointmentCancelled")) Then
          e.Cancel = True
        End If
      End If
    End If
  End Sub

  Private Sub barbtnitmShowCancelled_DownChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmShowCancelled.DownChanged
    ' A pressed button means cancelled appointments are shown, so HideCancelled is the inverse of
    ' the button's Down state.
    If DirectCast(sender, DevExpress.XtraBars.BarButtonItem).Down Then
      Me.HideCancelled = False
    Else
      Me.HideCancelled = True
    End If
    Me.schAppointments.Refresh()
  End Sub

  ''' <summary>
  ''' Finds the open form named "MainForm" and forwards the last-updated call to it.
  ''' </summary>
  Private Sub SetAppointmentsLastUpdated()
    Dim frm As MainForm = DirectCast(My.Application.OpenForms.Item("MainForm"), MainForm)
    frm.SetAppointmentsLastUpdated()
  End Sub

  Private Sub schAppointments_AppointmentDrop(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentDragEventArgs) Handles schAppointments.AppointmentDrop
    ' When confirmation is enabled, the user sees the old and new start and end times. Any answer
    ' except OK rejects the drop by clearing Allow and marking the event handled.
    If My.MyApplication.LANNEVEL.AllowAppointmentChangeConfirmation Then
      Dim _dialResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Continue with Appointment alteration for """ & e.SourceAppointment.Subject & """?" & ControlChars.NewLine & _
                                              "Previously:" & ControlChars.NewLine & "Start: " & e.SourceAppointment.Start.ToString & ControlChars.NewLine & "End: " & e.SourceAppointment.End.ToString & ControlChars.NewLine & _
                                              ControlChars.NewLine & "Now:" & ControlChars.NewLine & "Start: " & e.EditedAppointment.Start.ToString & ControlChars.NewLine & "End: " & e.EditedAppointment.End.ToString, _
                                              "Confirm Appointment Change", _
                                              MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
      If _dialResult <> Windows.Forms.DialogResult.OK Then
        e.Allow = False
        e.Handled = True
        Exit Sub
      End If
    End If
  End Sub

  Private Sub schAppointments_AppointmentResized(ByVal sender As System.Object, ByVal e As DevExpress.XtraScheduler.AppointmentResizeEventArgs) Handles schAppointments.AppointmentResized
    ' The same confirmation as for drops, applied after a resize: anything but OK rejects the
    ' change.
    If My.MyApplication.LANNEVEL.AllowAppointmentChangeConfirmation Then
      Dim _dialResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Continue with Appointment alteration for """ & e.SourceAppointment.Subject & """?" & ControlChars.NewLine & _
                                             "Previously:" & ControlChars.NewLine & "Start: " & e.SourceAppointment.Start.ToString & ControlChars.NewLine & "End: " & e.SourceAppointment.End.ToString & ControlChars.NewLine & _
                                             ControlChars.NewLine & "Now:" & ControlChars.NewLine & "Start: " & e.EditedAppointment.Start.ToString & ControlChars.NewLine & "End: " & e.EditedAppointment.End.ToString, _
                                             "Confirm Appointment Change", _
                                             MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
      If _dialResult <> Windows.Forms.DialogResult.OK Then
        e.Allow = False
        e.Handled = True
        Exit Sub
      End If
    End If
  End Sub

#Region " iCal Export "
  Private Sub barbtnitmiCalExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmiCalExport.ItemClick
    Me.ExportToiCal()
  End Sub

  ''' <summary>
  ''' After the export dialog returns OK, one exporter is built over SchedulerStorage1 appointments
  ''' from 14 days before now to 90 days after, about 104 days. The export then runs for each
  ''' practitioner id chosen in the dialog. A Google target first needs an explicit Yes to a warning
  ''' whose default button is No.
  ''' </summary>
  Private Sub ExportToiCal()
    Using _frm As New iCalExportForm(Me.schAppointments)
      Dim _result As DialogResult = _frm.ShowDialog
      If _result <> System.Windows.Forms.DialogResult.OK Then Exit Sub


      Dim _ex As MPPresenter.iCalExporter
      Dim AppointmentColl As New DevExpress.XtraScheduler.AppointmentBaseCollection


      AppointmentColl = Me.SchedulerStorage1.GetAppointments(Now.AddDays(-14), Now.AddDays(90))
      _ex = New MPPresenter.iCalExporter(Me.SchedulerStorage1, AppointmentColl)

      Select Case _frm.Destination
        ' The file target needs no extra confirmation, so its case is empty and execution falls
        ' through to the export loop.
        Case iCalExportForm.ExportTarget.MAC
        Case iCalExportForm.ExportTarget.GoogleCalendar
          Dim MSG As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("IMPORTANT NOTES: " + vbNewLine + "1) This action will clear the Google Calendar for the selected users before uploading Appointments." + vbNewLine + "2) Recurring Appointments are not uploaded." + vbNewLine + "Do you wish to continue?", "Google Calendar Sync", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
          If Not MSG = Windows.Forms.DialogResult.Yes Then Exit Sub
      End Select

      ' ExportCount is set to the number of selected practitioners before any export starts.
      ExportCount = _frm.IDList.Count
      For Each PractitionerID As String In _frm.IDList
        ' IDList holds ids as strings; each is converted to Integer to find the resource and its
        ' caption.
        Dim pract = Me.SchedulerStorage1.Resources.GetResourceById(CType(PractitionerID, Integer))
        Dim resourcename As String = pract.Caption
        CType(My.Application.OpenForms.Item("MainForm"), MainForm).statBarLeft.Caption = "Exporting appointments for " & resourcename
        ' DoEvents lets the status bar show the new caption before the export for this
        ' practitioner blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        CType(My.Application.OpenForms.Item("MainForm"), MainForm).SetGoogleSyncInProgress(True)
        Me.ExportiCalForUserID(CType(PractitionerID, Integer), _ex, _frm.Destination)
      Next

    End Using
  End Sub

  ''' <summary>
  ''' Exports one practitioner after resetting the exporter's counter and setting its
  ''' PractitionerID. The file target writes Desktop\&lt;caption&gt;.ics with spaces replaced by
  ''' underscores, so "Room One" becomes Room_One.ics. The Google target syncs through MPGCal only
  ''' when GCalEnabled passes and otherwise shows a notice.
  ''' </summary>
  Private Sub ExportiCalForUserID(ByVal i As Integer, ByVal _ex As MPPresenter.iCalExporter, ByVal Destination As iCalExportForm.ExportTarget)
    Try
      _ex.thecount = 0
      _ex.PractitionerID = i
      Dim _resId As DevExpress.XtraScheduler.Resource = Me.SchedulerStorage1.Resources.GetResourceById(i)
      Dim _resourcename As String = _resId.Caption
      Select Case Destination
        Case iCalExportForm.ExportTarget.MAC
          _resourcename = _resourcename.Replace(" ", "_")
          _ex.Export(String.Format("{0}\{1}.ics", My.Computer.FileSystem.SpecialDirectories.Desktop, _resourcename))
        Case iCalExportForm.ExportTarget.GoogleCalendar

          If GCalEnabled(i) Then
            Dim _MPGCal = New MPGCal.Main(i, MainForm)
            _MPGCal.ProcessCal(True)
          Else
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Google calendar not enabled, or credentials are not entered for user {0}.", _resourcename), "GCal disabled", MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If

      End Select

    Catch ex As Exception
      DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error Exporting Calendars{0}{1}", ControlChars.NewLine, ex.Message), "Export Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region

#Region " Waiting List "


  Private Sub btnPrintWaitingList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintWaitingList.Click
    ' The link is built, previewed modally, and its printing system is disposed once the preview
    ' closes.
    If grdWaitList.IsPrintingAvailable Then
      Dim link As DevExpress.XtraPrinting.PrintableComponentLink = GetLink()
      link.ShowPreviewDialog()
      link.PrintingSystem.Dispose()
    Else
      DevExpress.XtraEditors.XtraMessageBox.Show("Printing subsystem not available: Do you have a printer installed?", "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End If


  End Sub

  ''' <summary>
  ''' Builds a landscape A4 document of the waiting-list grid without its three action columns
  ''' (remove client, phone, create appointment).
  ''' </summary>
  Private Function GetLink() As DevExpress.XtraPrinting.PrintableComponentLink
    Dim PS As New DevExpress.XtraPrinting.PrintingSystem
    Dim PCL As New DevExpress.XtraPrinting.PrintableComponentLink(PS)

    ' Each column's visible position is saved before hiding, because making a column visible again
    ' does not return it to its old place. The positions are written back after the document is
    ' created.
    Dim InsertPos As Integer = Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colRemoveClient)).VisibleIndex
    Dim MovePos As Integer = Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colPhone)).VisibleIndex
    Dim MovePos2 As Integer = Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colCreateAppointment)).VisibleIndex
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colRemoveClient)).Visible = False
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colPhone)).Visible = False
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colCreateAppointment)).Visible = False

    PCL.Component = grdWaitList

    AddHandler PCL.CreateReportHeaderArea, New DevExpress.XtraPrinting.CreateAreaEventHandler(AddressOf PrintableComponentLink1_CreateReportHeaderArea)
    AddHandler PCL.CreateMarginalFooterArea, New DevExpress.XtraPrinting.CreateAreaEventHandler(AddressOf PrintableComponentLink1_CreateMarginalFooterArea)

    PCL.PaperKind = System.Drawing.Printing.PaperKind.A4
    With PCL.Margins
      .Left = 25
      .Right = 25
      .Top = 25
      .Bottom = 25
    End With
    PCL.Landscape = True

    ' The document must be generated while the action columns are still hidden; they are restored
    ' straight after.
    PCL.CreateDocument()
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colRemoveClient)).Visible = True
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colPhone)).Visible = True
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colCreateAppointment)).Visible = True
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colRemoveClient)).VisibleIndex = InsertPos
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colPhone)).VisibleIndex = MovePos
    Me.gvWaitList.Columns(Me.gvWaitList.Columns.IndexOf(Me.colCreateAppointment)).VisibleIndex = MovePos2

    Return PCL
  End Function

  Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)
    ' The header shows the title with today's date as yyyy-MM-dd, centred in bold 12pt Tahoma
    ' within a 50-unit band across the page width.
    Dim HeaderTitle As String = "Waiting List - " & Format(Today, "yyyy-MM-dd")
    e.Graph.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
    e.Graph.Font = New Font("Tahoma", 12, FontStyle.Bold)
    Dim r As RectangleF = New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
    e.Graph.DrawString(HeaderTitle, Color.Black, r, DevExpress.XtraPrinting.BorderSide.None)
  End Sub

  Private Sub PrintableComponentLink1_CreateMarginalFooterArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)
    ' The footer puts "Page {0} of {1}" at the right and the print date and time at the left. Both
    ' bricks start from a zero-width rectangle and rely on AutoWidth to size themselves.
    Dim FooterTitle As String = "Page {0} of {1}"

    Dim br As DevExpress.XtraPrinting.PageInfoBrick
    Dim r As RectangleF
    e.Graph.Font = e.Graph.DefaultFont
    e.Graph.BackColor = Color.Transparent

    r = New RectangleF(0, 0, 0, e.Graph.Font.Height)
    br = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.NumberOfTotal, FooterTitle, Color.Black, r, DevExpress.XtraPrinting.BorderSide.None)
    br.Alignment = DevExpress.XtraPrinting.BrickAlignment.Far
    br.AutoWidth = True

    br = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.DateTime, "", Color.Black, r, DevExpress.XtraPrinting.BorderSide.None)
    br.Alignment = DevExpress.XtraPrinting.BrickAlignment.Near
    br.AutoWidth = True
  End Sub

#End Region

End Class
