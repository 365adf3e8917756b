Partial Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.grdOtherCalendars.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cboColor, Me.cboUsers, Me.chkShowCalendar, Me.chkReadOnly, Me.CalendarOrderSpinEdit})
        Me.grdOtherCalendars.Size = New System.Drawing.Size(512, 229)
        Me.grdOtherCalendars.TabIndex = 0
        Me.grdOtherCalendars.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvOtherCalendars})
        Me.gvOtherCalendars.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUserCalendarViewID, Me.colCalendarVisibilityPractitionerID, Me.colCalendarVisibilityUserID, Me.colCalendarReadOnly2, Me.colShowCalendar2, Me.colCalendarBackColour, Me.colCalendarOrder})
        Me.gvOtherCalendars.GridControl = Me.grdOtherCalendars
        Me.gvOtherCalendars.Name = "gvOtherCalendars"
        Me.gvOtherCalendars.OptionsView.EnableAppearanceEvenRow = True
        Me.gvOtherCalendars.OptionsView.EnableAppearanceOddRow = True
        Me.gvOtherCalendars.OptionsView.ShowGroupPanel = False
        Me.gvOtherCalendars.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'colUserCalendarViewID
        '
        Me.colUserCalendarViewID.Caption = "UserCalendarViewGUID"
        Me.colUserCalendarViewID.FieldName = "UserCalendarViewGUID"
        Me.colUserCalendarViewID.Name = "colUserCalendarViewID"
        '
        'colCalendarVisibilityPractitionerID
        '
        Me.colCalendarVisibilityPractitionerID.Caption = "User"
        Me.colCalendarVisibilityPractitionerID.ColumnEdit = Me.cboUsers
        Me.colCalendarVisibilityPractitionerID.FieldName = "PractitionerID"
        Me.colCalendarVisibilityPractitionerID.Name = "colCalendarVisibilityPractitionerID"
        Me.colCalendarVisibilityPractitionerID.OptionsColumn.AllowEdit = False
        Me.colCalendarVisibilityPractitionerID.Visible = True
        Me.colCalendarVisibilityPractitionerID.VisibleIndex = 0
        '
        'cboUsers
        '
        Me.cboUsers.AutoHeight = False
        Me.cboUsers.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, False)})
        Me.cboUsers.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "UserFullName")})
        Me.cboUsers.DataSource = Me.UsersBindingSource
        Me.cboUsers.DisplayMember = "UserFullName"
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.NullText = ""
        Me.cboUsers.ValueMember = "UserID"
        '
        'colCalendarVisibilityUserID
        '
        Me.colCalendarVisibilityUserID.Caption = "CalendarVisibilityUserID"
        Me.colCalendarVisibilityUserID.FieldName = "CalendarVisibilityUserID"
        Me.colCalendarVisibilityUserID.Name = "colCalendarVisibilityUserID"
        '
        'colCalendarReadOnly2
        '
        Me.colCalendarReadOnly2.AppearanceHeader.Options.UseTextOptions = True
        Me.colCalendarReadOnly2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCalendarReadOnly2.Caption = "Read Only"
        Me.colCalendarReadOnly2.ColumnEdit = Me.chkReadOnly
        Me.colCalendarReadOnly2.FieldName = "CalendarReadOnly"
        Me.colCalendarReadOnly2.Name = "colCalendarReadOnly2"
        Me.colCalendarReadOnly2.OptionsColumn.ReadOnly = True
        Me.colCalendarReadOnly2.Visible = True
        Me.colCalendarReadOnly2.VisibleIndex = 2
        '
        'chkReadOnly
        '
        Me.chkReadOnly.AutoHeight = False
        Me.chkReadOnly.Name = "chkReadOnly"
        '
        'colShowCalendar2
        '
        Me.colShowCalendar2.AppearanceHeader.Options.UseTextOptions = True
        Me.colShowCalendar2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colShowCalendar2.Caption = "Show"
        Me.colShowCalendar2.ColumnEdit = Me.chkShowCalendar
        Me.colShowCalendar2.FieldName = "ShowCalendar"
        Me.colShowCalendar2.Name = "colShowCalendar2"
        Me.colShowCalendar2.Visible = True
        Me.colShowCalendar2.VisibleIndex = 1
        '
        'chkShowCalendar
        '
        Me.chkShowCalendar.AutoHeight = False
        Me.chkShowCalendar.Name = "chkShowCalendar"
        '
        'colCalendarBackColour
        '
        Me.colCalendarBackColour.AppearanceHeader.Options.UseTextOptions = True
        Me.colCalendarBackColour.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCalendarBackColour.Caption = "Calendar Colour"
        Me.colCalendarBackColour.ColumnEdit = Me.cboColor
        Me.colCalendarBackColour.FieldName = "CalendarBackColour"
        Me.colCalendarBackColour.Name = "colCalendarBackColour"
        Me.colCalendarBackColour.Visible = True
        Me.colCalendarBackColour.VisibleIndex = 3
        '
        'cboColor
        '
        Me.cboColor.AutoHeight = False
        Me.cboColor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboColor.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cboColor.Name = "cboColor"
        Me.cboColor.StoreColorAsInteger = True
        '
        'colCalendarOrder
        '
        Me.colCalendarOrder.Caption = "Display Order"
        Me.colCalendarOrder.ColumnEdit = Me.CalendarOrderSpinEdit
        Me.colCalendarOrder.FieldName = "CalendarOrder"
        Me.colCalendarOrder.Name = "colCalendarOrder"
        Me.colCalendarOrder.Visible = True
        Me.colCalendarOrder.VisibleIndex = 4
        '
        'CalendarOrderSpinEdit
        '
        Me.CalendarOrderSpinEdit.AutoHeight = False
        Me.CalendarOrderSpinEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.CalendarOrderSpinEdit.IsFloatValue = False
        Me.CalendarOrderSpinEdit.Mask.EditMask = "N00"
        Me.CalendarOrderSpinEdit.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.CalendarOrderSpinEdit.Name = "CalendarOrderSpinEdit"
        '
        'tbpApptPrefs
        '
        Me.tbpApptPrefs.Controls.Add(Me.lcAppointmentBook)
        Me.tbpApptPrefs.Name = "tbpApptPrefs"
        Me.tbpApptPrefs.Size = New System.Drawing.Size(531, 630)
        Me.tbpApptPrefs.Text = "Appointment Book"
        '
        'lcAppointmentBook
        '
        Me.lcAppointmentBook.Controls.Add(Me.chkAllowAppointmentChangeConfirmation)
        Me.lcAppointmentBook.Controls.Add(Me.ddCancelledAppointmentColor)
        Me.lcAppointmentBook.Controls.Add(Me.btnNotificationSound)
        Me.lcAppointmentBook.Controls.Add(Me.chkNotifySound)
        Me.lcAppointmentBook.Controls.Add(Me.chkWorkWeekIncSunday)
        Me.lcAppointmentBook.Controls.Add(Me.AppointmentStatusEdit1)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowReferralCount)
        Me.lcAppointmentBook.Controls.Add(Me.chkWorkWeekIncSaturday)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowAppointmentNotes)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowOutstandingBalance)
        Me.lcAppointmentBook.Controls.Add(Me.chkTimeScaleShowMinutes)
        Me.lcAppointmentBook.Controls.Add(Me.cboTimeScale)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowClientPhonesInApptBook)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowIconsInApptBook)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowAllDayAppointmentsInTimeCells)
        Me.lcAppointmentBook.Controls.Add(Me.AppointmentDefaultDuration)
        Me.lcAppointmentBook.Controls.Add(Me.ConsultTypeColoursCheckBox)
        Me.lcAppointmentBook.Controls.Add(Me.chkShowAppointmentBookOnStartup)
        Me.lcAppointmentBook.Controls.Add(Me.chkAllowApptConflicts)
        Me.lcAppointmentBook.Controls.Add(Me.chkPracticeHrsOnly)
        Me.lcAppointmentBook.Controls.Add(Me.chkAllowPostDatedAppointments)
        Me.lcAppointmentBook.Controls.Add(Me.PracticeHoursEndTime)
        Me.lcAppointmentBook.Controls.Add(Me.PracticeHoursStartTime)
        Me.lcAppointmentBook.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcAppointmentBook.Location = New System.Drawing.Point(0, 0)
        Me.lcAppointmentBook.Name = "lcAppointmentBook"
        Me.lcAppointmentBook.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1186, 401, 250, 350)
        Me.lcAppointmentBook.Root = Me.lcgAppointmentBook
        Me.lcAppointmentBook.Size = New System.Drawing.Size(531, 630)
        Me.lcAppointmentBook.TabIndex = 23
        Me.lcAppointmentBook.Text = "LayoutControl3"
        '
        'chkAllowAppointmentChangeConfirmation
        '
        Me.chkAllowAppointmentChangeConfirmation.Location = New System.Drawing.Point(14, 122)
        Me.chkAllowAppointmentChangeConfirmation.Name = "chkAllowAppointmentChangeConfirmation"
        Me.chkAllowAppointmentChangeConfirmation.Properties.Caption = "Allowing a Confirmation Dialog to appear when changes are made to an Appointment" & _
            ""
        Me.chkAllowAppointmentChangeConfirmation.Size = New System.Drawing.Size(503, 19)
        Me.chkAllowAppointmentChangeConfirmation.StyleController = Me.lcAppointmentBook
        Me.chkAllowAppointmentChangeConfirmation.TabIndex = 23
        '
        'ddCancelledAppointmentColor
        '
        Me.ddCancelledAppointmentColor.EditValue = System.Drawing.Color.Red
        Me.ddCancelledAppointmentColor.Location = New System.Drawing.Point(187, 535)
        Me.ddCancelledAppointmentColor.Name = "ddCancelledAppointmentColor"
        Me.ddCancelledAppointmentColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddCancelledAppointmentColor.Size = New System.Drawing.Size(80, 20)
        Me.ddCancelledAppointmentColor.StyleController = Me.lcAppointmentBook
        Me.ddCancelledAppointmentColor.TabIndex = 19
        '
        'btnNotificationSound
        '
        Me.btnNotificationSound.EditValue = "C:\Program Files\vellaLix\notify.wav"
        Me.btnNotificationSound.Location = New System.Drawing.Point(169, 580)
        Me.btnNotificationSound.Name = "btnNotificationSound"
        Me.btnNotificationSound.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnNotificationSound.Size = New System.Drawing.Size(348, 20)
        Me.btnNotificationSound.StyleController = Me.lcAppointmentBook
        Me.btnNotificationSound.TabIndex = 21
        '
        'chkNotifySound
        '
        Me.chkNotifySound.EditValue = True
        Me.chkNotifySound.Location = New System.Drawing.Point(14, 580)
        Me.chkNotifySound.Name = "chkNotifySound"
        Me.chkNotifySound.Properties.Caption = "Play sound on Popup"
        Me.chkNotifySound.Size = New System.Drawing.Size(147, 19)
        Me.chkNotifySound.StyleController = Me.lcAppointmentBook
        Me.chkNotifySound.TabIndex = 20
        Me.chkNotifySound.ToolTip = "Play a sound when a popup message is delivered"
        Me.chkNotifySound.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkWorkWeekIncSunday
        '
        Me.chkWorkWeekIncSunday.Location = New System.Drawing.Point(295, 414)
        Me.chkWorkWeekIncSunday.Name = "chkWorkWeekIncSunday"
        Me.chkWorkWeekIncSunday.Properties.AutoWidth = True
        Me.chkWorkWeekIncSunday.Properties.Caption = "Work Week View Includes Sunday"
        Me.chkWorkWeekIncSunday.Size = New System.Drawing.Size(184, 19)
        Me.chkWorkWeekIncSunday.StyleController = Me.lcAppointmentBook
        Me.chkWorkWeekIncSunday.TabIndex = 10
        '
        'AppointmentStatusEdit1
        '
        Me.AppointmentStatusEdit1.Location = New System.Drawing.Point(187, 507)
        Me.AppointmentStatusEdit1.Name = "AppointmentStatusEdit1"
        Me.AppointmentStatusEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AppointmentStatusEdit1.Size = New System.Drawing.Size(80, 20)
        Me.AppointmentStatusEdit1.StyleController = Me.lcAppointmentBook
        Me.AppointmentStatusEdit1.TabIndex = 17
        '
        'chkShowReferralCount
        '
        Me.chkShowReferralCount.EditValue = True
        Me.chkShowReferralCount.Location = New System.Drawing.Point(21, 320)
        Me.chkShowReferralCount.Name = "chkShowReferralCount"
        Me.chkShowReferralCount.Properties.Caption = "Show Referral Count in Appointment Book Screen"
        Me.chkShowReferralCount.Size = New System.Drawing.Size(489, 19)
        Me.chkShowReferralCount.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem1.Text = "Show Icons in the Appointment Book"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Shows the number of appointments used from the selected Referral eg: One of Six u" & _
            "sed = 1/6"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkShowReferralCount.SuperTip = SuperToolTip1
        Me.chkShowReferralCount.TabIndex = 5
        '
        'chkWorkWeekIncSaturday
        '
        Me.chkWorkWeekIncSaturday.Location = New System.Drawing.Point(14, 414)
        Me.chkWorkWeekIncSaturday.Name = "chkWorkWeekIncSaturday"
        Me.chkWorkWeekIncSaturday.Properties.AutoWidth = True
        Me.chkWorkWeekIncSaturday.Properties.Caption = "Work Week View Includes Saturday"
        Me.chkWorkWeekIncSaturday.Size = New System.Drawing.Size(192, 19)
        Me.chkWorkWeekIncSaturday.StyleController = Me.lcAppointmentBook
        Me.chkWorkWeekIncSaturday.TabIndex = 10
        '
        'chkShowAppointmentNotes
        '
        Me.chkShowAppointmentNotes.Location = New System.Drawing.Point(21, 212)
        Me.chkShowAppointmentNotes.Name = "chkShowAppointmentNotes"
        Me.chkShowAppointmentNotes.Properties.Caption = "Show Appointment Notes in Appointment Book Screen"
        Me.chkShowAppointmentNotes.Size = New System.Drawing.Size(489, 19)
        Me.chkShowAppointmentNotes.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem2.Text = "Show Appointment Notes in Appointment Book Screen"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "When checked, the Notes entered in the Appointment Edit screen will be visible in" & _
            " the Appointment Book - Example"
        ToolTipTitleItem3.Appearance.Image = My.Resources.Resources.ApptNotes
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = My.Resources.Resources.ApptNotes
        ToolTipTitleItem3.LeftIndent = 6
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        Me.chkShowAppointmentNotes.SuperTip = SuperToolTip2
        Me.chkShowAppointmentNotes.TabIndex = 1
        '
        'chkShowOutstandingBalance
        '
        Me.chkShowOutstandingBalance.EditValue = True
        Me.chkShowOutstandingBalance.Location = New System.Drawing.Point(21, 293)
        Me.chkShowOutstandingBalance.Name = "chkShowOutstandingBalance"
        Me.chkShowOutstandingBalance.Properties.Caption = "Show Outstanding Balance in Appointment Book Screen"
        Me.chkShowOutstandingBalance.Size = New System.Drawing.Size(489, 19)
        Me.chkShowOutstandingBalance.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem4.Text = "Show Outstanding Balance"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Show the Clients Outstanding Balance in the Appointment details (requires ""Show " & _
            "Appointment Notes"" to be checked above)"
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.chkShowOutstandingBalance.SuperTip = SuperToolTip3
        Me.chkShowOutstandingBalance.TabIndex = 4
        '
        'chkTimeScaleShowMinutes
        '
        Me.chkTimeScaleShowMinutes.EditValue = True
        Me.chkTimeScaleShowMinutes.Location = New System.Drawing.Point(295, 482)
        Me.chkTimeScaleShowMinutes.Name = "chkTimeScaleShowMinutes"
        Me.chkTimeScaleShowMinutes.Properties.Caption = "Time Ruler - Show Minutes"
        Me.chkTimeScaleShowMinutes.Size = New System.Drawing.Size(222, 19)
        Me.chkTimeScaleShowMinutes.StyleController = Me.lcAppointmentBook
        Me.chkTimeScaleShowMinutes.TabIndex = 15
        '
        'cboTimeScale
        '
        Me.cboTimeScale.EditValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.cboTimeScale.Location = New System.Drawing.Point(187, 479)
        Me.cboTimeScale.Name = "cboTimeScale"
        Me.cboTimeScale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTimeScale.Properties.Items.AddRange(New Object() {"60", "50", "45", "40", "30", "25", "20", "15", "10", "6", "5"})
        Me.cboTimeScale.Size = New System.Drawing.Size(80, 20)
        Me.cboTimeScale.StyleController = Me.lcAppointmentBook
        Me.cboTimeScale.TabIndex = 14
        '
        'chkShowClientPhonesInApptBook
        '
        Me.chkShowClientPhonesInApptBook.Location = New System.Drawing.Point(21, 239)
        Me.chkShowClientPhonesInApptBook.Name = "chkShowClientPhonesInApptBook"
        Me.chkShowClientPhonesInApptBook.Properties.Caption = "Show Client Phone no's in Appointment Book Screen"
        Me.chkShowClientPhonesInApptBook.Size = New System.Drawing.Size(489, 19)
        Me.chkShowClientPhonesInApptBook.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem5.Text = "Show Appointment Notes in Appointment Book Screen"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Checking this will display the SMS/EMail/Phone Reminder Icons when required and a" & _
            "lso other notification icons in the Appointment Details"
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.ApptNotes
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.ApptNotes
        ToolTipTitleItem6.LeftIndent = 6
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        Me.chkShowClientPhonesInApptBook.SuperTip = SuperToolTip4
        Me.chkShowClientPhonesInApptBook.TabIndex = 2
        '
        'chkShowIconsInApptBook
        '
        Me.chkShowIconsInApptBook.Location = New System.Drawing.Point(21, 266)
        Me.chkShowIconsInApptBook.Name = "chkShowIconsInApptBook"
        Me.chkShowIconsInApptBook.Properties.Caption = "Show Icons  in Appointment Book Screen"
        Me.chkShowIconsInApptBook.Size = New System.Drawing.Size(489, 19)
        Me.chkShowIconsInApptBook.StyleController = Me.lcAppointmentBook
        Me.chkShowIconsInApptBook.TabIndex = 3
        '
        'chkShowAllDayAppointmentsInTimeCells
        '
        Me.chkShowAllDayAppointmentsInTimeCells.Location = New System.Drawing.Point(14, 95)
        Me.chkShowAllDayAppointmentsInTimeCells.Name = "chkShowAllDayAppointmentsInTimeCells"
        Me.chkShowAllDayAppointmentsInTimeCells.Properties.Caption = "Show ""All Day"" Appointments in Time Cells"
        Me.chkShowAllDayAppointmentsInTimeCells.Size = New System.Drawing.Size(503, 19)
        Me.chkShowAllDayAppointmentsInTimeCells.StyleController = Me.lcAppointmentBook
        Me.chkShowAllDayAppointmentsInTimeCells.TabIndex = 22
        '
        'AppointmentDefaultDuration
        '
        Me.AppointmentDefaultDuration.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.AppointmentDefaultDuration.Location = New System.Drawing.Point(187, 451)
        Me.AppointmentDefaultDuration.Name = "AppointmentDefaultDuration"
        Me.AppointmentDefaultDuration.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.AppointmentDefaultDuration.Properties.IsFloatValue = False
        Me.AppointmentDefaultDuration.Properties.Mask.EditMask = "N00"
        Me.AppointmentDefaultDuration.Size = New System.Drawing.Size(80, 20)
        Me.AppointmentDefaultDuration.StyleController = Me.lcAppointmentBook
        Me.AppointmentDefaultDuration.TabIndex = 12
        Me.AppointmentDefaultDuration.ToolTip = "New Appointments will be created in the 'New Appointment' screen, for this amount" & _
            " of time."
        Me.AppointmentDefaultDuration.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.AppointmentDefaultDuration.ToolTipTitle = "What's this?"
        '
        'ConsultTypeColoursCheckBox
        '
        Me.ConsultTypeColoursCheckBox.Location = New System.Drawing.Point(21, 185)
        Me.ConsultTypeColoursCheckBox.Name = "ConsultTypeColoursCheckBox"
        Me.ConsultTypeColoursCheckBox.Properties.Caption = "Use Colours to define Consultation Types"
        Me.ConsultTypeColoursCheckBox.Size = New System.Drawing.Size(489, 19)
        Me.ConsultTypeColoursCheckBox.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem7.Appearance.Image = My.Resources.Resources.calendar_day16
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = My.Resources.Resources.calendar_day16
        ToolTipTitleItem7.Text = "Use ""Consultation Type"" colour designators"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "If this is checked the Appointment Book will display the Appointment in the colour" & _
            " defined for the Consultation type. " & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "If unchecked the Location Co" & _
            "lour will be displayed."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Note: Consultation colours can be set in the Data Maintenance > Products and Serv" & _
            "ices section"
        SuperToolTip5.Items.Add(ToolTipTitleItem7)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        Me.ConsultTypeColoursCheckBox.SuperTip = SuperToolTip5
        Me.ConsultTypeColoursCheckBox.TabIndex = 0
        '
        'chkShowAppointmentBookOnStartup
        '
        Me.chkShowAppointmentBookOnStartup.EditValue = True
        Me.chkShowAppointmentBookOnStartup.Location = New System.Drawing.Point(14, 14)
        Me.chkShowAppointmentBookOnStartup.Name = "chkShowAppointmentBookOnStartup"
        Me.chkShowAppointmentBookOnStartup.Properties.Caption = "Show Appointment Book on Startup"
        Me.chkShowAppointmentBookOnStartup.Size = New System.Drawing.Size(503, 19)
        Me.chkShowAppointmentBookOnStartup.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem9.Text = "Load the Appointment book on startup"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Loads the Appointment book and selects the current day when the program is starte" & _
            "d"
        SuperToolTip6.Items.Add(ToolTipTitleItem9)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.chkShowAppointmentBookOnStartup.SuperTip = SuperToolTip6
        Me.chkShowAppointmentBookOnStartup.TabIndex = 0
        '
        'chkAllowApptConflicts
        '
        Me.chkAllowApptConflicts.EditValue = True
        Me.chkAllowApptConflicts.Location = New System.Drawing.Point(14, 68)
        Me.chkAllowApptConflicts.Name = "chkAllowApptConflicts"
        Me.chkAllowApptConflicts.Properties.Caption = "Allow conflicting Appointments"
        Me.chkAllowApptConflicts.Size = New System.Drawing.Size(503, 19)
        Me.chkAllowApptConflicts.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem10.Text = "Conflicting Appointments permitted"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "When checked, this option allows you to enter 2 or more appointments in the same " & _
            "timeslot." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "When unchecked - new appointments will not be able to co" & _
            "nflict with existing appointments"
        SuperToolTip7.Items.Add(ToolTipTitleItem10)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.chkAllowApptConflicts.SuperTip = SuperToolTip7
        Me.chkAllowApptConflicts.TabIndex = 2
        Me.chkAllowApptConflicts.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkPracticeHrsOnly
        '
        Me.chkPracticeHrsOnly.EditValue = True
        Me.chkPracticeHrsOnly.Location = New System.Drawing.Point(295, 354)
        Me.chkPracticeHrsOnly.Name = "chkPracticeHrsOnly"
        Me.chkPracticeHrsOnly.Properties.Caption = "Only Display Practice Hrs"
        Me.chkPracticeHrsOnly.Size = New System.Drawing.Size(181, 19)
        Me.chkPracticeHrsOnly.StyleController = Me.lcAppointmentBook
        Me.chkPracticeHrsOnly.TabIndex = 7
        Me.chkPracticeHrsOnly.ToolTip = "Checked - Display the configured Practice Hours. Unchecked, display 24hr Calendar"
        Me.chkPracticeHrsOnly.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkAllowPostDatedAppointments
        '
        Me.chkAllowPostDatedAppointments.Location = New System.Drawing.Point(14, 41)
        Me.chkAllowPostDatedAppointments.Name = "chkAllowPostDatedAppointments"
        Me.chkAllowPostDatedAppointments.Properties.Caption = "Allow entry/editing of Appointments scheduled prior to 'now'"
        Me.chkAllowPostDatedAppointments.Size = New System.Drawing.Size(503, 19)
        Me.chkAllowPostDatedAppointments.StyleController = Me.lcAppointmentBook
        ToolTipTitleItem11.Text = "Past Appointment Entry/Editing permitted"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "If checked you can move/edit/delete Appointments prior to the current Date and Ti" & _
            "me (Appointments cannot be deleted if an Invoice has been created)"
        SuperToolTip8.Items.Add(ToolTipTitleItem11)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.chkAllowPostDatedAppointments.SuperTip = SuperToolTip8
        Me.chkAllowPostDatedAppointments.TabIndex = 1
        Me.chkAllowPostDatedAppointments.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.chkAllowPostDatedAppointments.ToolTipTitle = "Post-dated Appointments"
        '
        'PracticeHoursEndTime
        '
        Me.PracticeHoursEndTime.EditValue = New Date(2006, 7, 13, 18, 0, 0, 0)
        Me.PracticeHoursEndTime.Location = New System.Drawing.Point(189, 384)
        Me.PracticeHoursEndTime.Name = "PracticeHoursEndTime"
        Me.PracticeHoursEndTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.PracticeHoursEndTime.Size = New System.Drawing.Size(78, 20)
        Me.PracticeHoursEndTime.StyleController = Me.lcAppointmentBook
        Me.PracticeHoursEndTime.TabIndex = 9
        '
        'PracticeHoursStartTime
        '
        Me.PracticeHoursStartTime.EditValue = New Date(2006, 7, 13, 9, 0, 0, 0)
        Me.PracticeHoursStartTime.Location = New System.Drawing.Point(189, 354)
        Me.PracticeHoursStartTime.Name = "PracticeHoursStartTime"
        Me.PracticeHoursStartTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.PracticeHoursStartTime.Size = New System.Drawing.Size(78, 20)
        Me.PracticeHoursStartTime.StyleController = Me.lcAppointmentBook
        Me.PracticeHoursStartTime.TabIndex = 6
        '
        'lcgAppointmentBook
        '
        Me.lcgAppointmentBook.CustomizationFormText = "lcgAppointmentBook"
        Me.lcgAppointmentBook.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.lcgAppointmentBook.GroupBordersVisible = False
        Me.lcgAppointmentBook.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem32, Me.LayoutControlItem33, Me.LayoutControlItem34, Me.LayoutControlGroup6, Me.EmptySpaceItem9, Me.LayoutControlGroup8, Me.LayoutControlGroup9, Me.LayoutControlItem51, Me.LayoutControlItem52, Me.lciAllowAppointmentChangeConfirmation, Me.EmptySpaceItem10, Me.EmptySpaceItem8})
        Me.lcgAppointmentBook.Location = New System.Drawing.Point(0, 0)
        Me.lcgAppointmentBook.Name = "lcgAppointmentBook"
        Me.lcgAppointmentBook.Size = New System.Drawing.Size(531, 630)
        Me.lcgAppointmentBook.Text = "lcgAppointmentBook"
        Me.lcgAppointmentBook.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkShowAppointmentBookOnStartup
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(511, 27)
        Me.LayoutControlItem8.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.chkAllowPostDatedAppointments
        Me.LayoutControlItem32.CustomizationFormText = "LayoutControlItem32"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 27)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(511, 27)
        Me.LayoutControlItem32.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem32.Text = "LayoutControlItem32"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextToControlDistance = 0
        Me.LayoutControlItem32.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.chkAllowApptConflicts
        Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem33"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 54)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(511, 27)
        Me.LayoutControlItem33.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem33.Text = "LayoutControlItem33"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextToControlDistance = 0
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.chkShowAllDayAppointmentsInTimeCells
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 81)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(511, 27)
        Me.LayoutControlItem34.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem34.Text = "LayoutControlItem34"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextToControlDistance = 0
        Me.LayoutControlItem34.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "Options that display added information, but can slow load/refresh time."
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem35, Me.LayoutControlItem36, Me.LayoutControlItem37, Me.LayoutControlItem38, Me.LayoutControlItem39, Me.LayoutControlItem40})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 145)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(511, 195)
        Me.LayoutControlGroup6.Text = "Options that display added information, but can slow load/refresh time."
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.ConsultTypeColoursCheckBox
        Me.LayoutControlItem35.CustomizationFormText = "LayoutControlItem35"
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem35.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem35.Text = "LayoutControlItem35"
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextToControlDistance = 0
        Me.LayoutControlItem35.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.chkShowAppointmentNotes
        Me.LayoutControlItem36.CustomizationFormText = "LayoutControlItem36"
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 27)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem36.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem36.Text = "LayoutControlItem36"
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextToControlDistance = 0
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.chkShowClientPhonesInApptBook
        Me.LayoutControlItem37.CustomizationFormText = "LayoutControlItem37"
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 54)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem37.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem37.Text = "LayoutControlItem37"
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextToControlDistance = 0
        Me.LayoutControlItem37.TextVisible = False
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Control = Me.chkShowIconsInApptBook
        Me.LayoutControlItem38.CustomizationFormText = "LayoutControlItem38"
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 81)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem38.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem38.Text = "LayoutControlItem38"
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextToControlDistance = 0
        Me.LayoutControlItem38.TextVisible = False
    End Sub
End Class
