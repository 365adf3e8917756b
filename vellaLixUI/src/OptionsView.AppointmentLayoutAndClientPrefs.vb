#Region "Imports"
Imports MP.MPBF
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.DragDrop
Imports DevExpress.XtraEditors
Imports MP.MPBF.Enums

#End Region
Partial Public Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IOptions

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponentPart3()
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.MaxSize = New System.Drawing.Size(0, 27)
        Me.LayoutControlItem38.MinSize = New System.Drawing.Size(226, 27)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem38.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem38.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem38.Text = "LayoutControlItem38"
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextToControlDistance = 0
        Me.LayoutControlItem38.TextVisible = False
        '
        'LayoutControlItem39
        '
        Me.LayoutControlItem39.Control = Me.chkShowOutstandingBalance
        Me.LayoutControlItem39.CustomizationFormText = "LayoutControlItem39"
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 108)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem39.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem39.Text = "LayoutControlItem39"
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem39.TextToControlDistance = 0
        Me.LayoutControlItem39.TextVisible = False
        '
        'LayoutControlItem40
        '
        Me.LayoutControlItem40.Control = Me.chkShowReferralCount
        Me.LayoutControlItem40.CustomizationFormText = "LayoutControlItem40"
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 135)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(497, 27)
        Me.LayoutControlItem40.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem40.Text = "LayoutControlItem40"
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem40.TextToControlDistance = 0
        Me.LayoutControlItem40.TextVisible = False
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 135)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(511, 10)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CustomizationFormText = "LayoutControlGroup8"
        Me.LayoutControlGroup8.GroupBordersVisible = False
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem41, Me.LayoutControlItem42, Me.LayoutControlItem43, Me.EmptySpaceItem12, Me.LayoutControlItem44, Me.EmptySpaceItem13, Me.LayoutControlItem45, Me.EmptySpaceItem15, Me.EmptySpaceItem11})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 340)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(511, 97)
        Me.LayoutControlGroup8.Text = "LayoutControlGroup8"
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.Control = Me.PracticeHoursStartTime
        Me.LayoutControlItem41.CustomizationFormText = "Practice Hours - Start Time"
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem41.MaxSize = New System.Drawing.Size(261, 30)
        Me.LayoutControlItem41.MinSize = New System.Drawing.Size(261, 30)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(261, 30)
        Me.LayoutControlItem41.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem41.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem41.Text = "Practice Hours - Start Time"
        Me.LayoutControlItem41.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(170, 20)
        Me.LayoutControlItem41.TextToControlDistance = 5
        '
        'LayoutControlItem42
        '
        Me.LayoutControlItem42.Control = Me.chkPracticeHrsOnly
        Me.LayoutControlItem42.CustomizationFormText = "LayoutControlItem42"
        Me.LayoutControlItem42.Location = New System.Drawing.Point(281, 0)
        Me.LayoutControlItem42.MaxSize = New System.Drawing.Size(189, 23)
        Me.LayoutControlItem42.MinSize = New System.Drawing.Size(189, 23)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(192, 23)
        Me.LayoutControlItem42.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem42.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem42.Text = "LayoutControlItem42"
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem42.TextToControlDistance = 0
        Me.LayoutControlItem42.TextVisible = False
        '
        'LayoutControlItem43
        '
        Me.LayoutControlItem43.Control = Me.PracticeHoursEndTime
        Me.LayoutControlItem43.CustomizationFormText = "Practice Hours - End Time"
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 30)
        Me.LayoutControlItem43.MaxSize = New System.Drawing.Size(261, 30)
        Me.LayoutControlItem43.MinSize = New System.Drawing.Size(261, 30)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(261, 30)
        Me.LayoutControlItem43.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem43.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem43.Text = "Practice Hours - End Time"
        Me.LayoutControlItem43.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(170, 20)
        Me.LayoutControlItem43.TextToControlDistance = 5
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(261, 0)
        Me.EmptySpaceItem12.MaxSize = New System.Drawing.Size(20, 0)
        Me.EmptySpaceItem12.MinSize = New System.Drawing.Size(20, 10)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(20, 87)
        Me.EmptySpaceItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem12.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem12.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem44
        '
        Me.LayoutControlItem44.Control = Me.chkWorkWeekIncSaturday
        Me.LayoutControlItem44.CustomizationFormText = "LayoutControlItem44"
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 60)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(261, 27)
        Me.LayoutControlItem44.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem44.Text = "LayoutControlItem44"
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem44.TextToControlDistance = 0
        Me.LayoutControlItem44.TextVisible = False
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(281, 23)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(192, 37)
        Me.EmptySpaceItem13.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem45
        '
        Me.LayoutControlItem45.Control = Me.chkWorkWeekIncSunday
        Me.LayoutControlItem45.CustomizationFormText = "LayoutControlItem45"
        Me.LayoutControlItem45.Location = New System.Drawing.Point(281, 60)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(192, 27)
        Me.LayoutControlItem45.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem45.Text = "LayoutControlItem45"
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem45.TextToControlDistance = 0
        Me.LayoutControlItem45.TextVisible = False
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.AllowHotTrack = False
        Me.EmptySpaceItem15.CustomizationFormText = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(473, 0)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(38, 87)
        Me.EmptySpaceItem15.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem15.Text = "EmptySpaceItem15"
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 87)
        Me.EmptySpaceItem11.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem11.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(511, 10)
        Me.EmptySpaceItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem11.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup9
        '
        Me.LayoutControlGroup9.CustomizationFormText = "LayoutControlGroup9"
        Me.LayoutControlGroup9.GroupBordersVisible = False
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem14, Me.LayoutControlItem46, Me.LayoutControlItem47, Me.EmptySpaceItem16, Me.LayoutControlItem49, Me.EmptySpaceItem17, Me.LayoutControlItem48, Me.LayoutControlItem50})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 437)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(511, 112)
        Me.LayoutControlGroup9.Text = "LayoutControlGroup9"
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.AllowHotTrack = False
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(281, 58)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(230, 54)
        Me.EmptySpaceItem14.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem14.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.Control = Me.AppointmentDefaultDuration
        Me.LayoutControlItem46.CustomizationFormText = "Default Appointment Duration (min)"
        Me.LayoutControlItem46.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem46.MaxSize = New System.Drawing.Size(261, 28)
        Me.LayoutControlItem46.MinSize = New System.Drawing.Size(261, 28)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(261, 28)
        Me.LayoutControlItem46.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem46.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem46.Text = "Default Appointment Duration (min)"
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(170, 13)
        '
        'LayoutControlItem47
        '
        Me.LayoutControlItem47.Control = Me.cboTimeScale
        Me.LayoutControlItem47.CustomizationFormText = "Time Ruler - Interval (minutes)"
        Me.LayoutControlItem47.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem47.Name = "LayoutControlItem47"
        Me.LayoutControlItem47.Size = New System.Drawing.Size(261, 28)
        Me.LayoutControlItem47.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem47.Text = "Time Ruler - Interval (minutes)"
        Me.LayoutControlItem47.TextSize = New System.Drawing.Size(170, 13)
        '
        'EmptySpaceItem16
        '
        Me.EmptySpaceItem16.AllowHotTrack = False
        Me.EmptySpaceItem16.CustomizationFormText = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(261, 0)
        Me.EmptySpaceItem16.MaxSize = New System.Drawing.Size(20, 0)
        Me.EmptySpaceItem16.MinSize = New System.Drawing.Size(20, 10)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(20, 112)
        Me.EmptySpaceItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem16.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem16.Text = "EmptySpaceItem16"
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem49
        '
        Me.LayoutControlItem49.Control = Me.AppointmentStatusEdit1
        Me.LayoutControlItem49.CustomizationFormText = "New Appt Default Status"
        Me.LayoutControlItem49.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem49.Name = "LayoutControlItem49"
        Me.LayoutControlItem49.Size = New System.Drawing.Size(261, 28)
        Me.LayoutControlItem49.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem49.Text = "New Appt Default Status"
        Me.LayoutControlItem49.TextSize = New System.Drawing.Size(170, 13)
        '
        'EmptySpaceItem17
        '
        Me.EmptySpaceItem17.AllowHotTrack = False
        Me.EmptySpaceItem17.CustomizationFormText = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(281, 0)
        Me.EmptySpaceItem17.MaxSize = New System.Drawing.Size(0, 31)
        Me.EmptySpaceItem17.MinSize = New System.Drawing.Size(10, 31)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(230, 31)
        Me.EmptySpaceItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem17.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem17.Text = "EmptySpaceItem17"
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem48
        '
        Me.LayoutControlItem48.Control = Me.chkTimeScaleShowMinutes
        Me.LayoutControlItem48.CustomizationFormText = "LayoutControlItem48"
        Me.LayoutControlItem48.Location = New System.Drawing.Point(281, 31)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(230, 27)
        Me.LayoutControlItem48.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem48.Text = "LayoutControlItem48"
        Me.LayoutControlItem48.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem48.TextToControlDistance = 0
        Me.LayoutControlItem48.TextVisible = False
        '
        'LayoutControlItem50
        '
        Me.LayoutControlItem50.Control = Me.ddCancelledAppointmentColor
        Me.LayoutControlItem50.CustomizationFormText = "Cancelled Appointment Colour"
        Me.LayoutControlItem50.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem50.Name = "LayoutControlItem50"
        Me.LayoutControlItem50.Size = New System.Drawing.Size(261, 28)
        Me.LayoutControlItem50.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem50.Text = "Cancelled Appointment Colour"
        Me.LayoutControlItem50.TextSize = New System.Drawing.Size(170, 13)
        '
        'LayoutControlItem51
        '
        Me.LayoutControlItem51.Control = Me.chkNotifySound
        Me.LayoutControlItem51.CustomizationFormText = "LayoutControlItem51"
        Me.LayoutControlItem51.Location = New System.Drawing.Point(0, 566)
        Me.LayoutControlItem51.Name = "LayoutControlItem51"
        Me.LayoutControlItem51.Size = New System.Drawing.Size(155, 28)
        Me.LayoutControlItem51.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem51.Text = "LayoutControlItem51"
        Me.LayoutControlItem51.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem51.TextToControlDistance = 0
        Me.LayoutControlItem51.TextVisible = False
        '
        'LayoutControlItem52
        '
        Me.LayoutControlItem52.Control = Me.btnNotificationSound
        Me.LayoutControlItem52.CustomizationFormText = "LayoutControlItem52"
        Me.LayoutControlItem52.Location = New System.Drawing.Point(155, 566)
        Me.LayoutControlItem52.Name = "LayoutControlItem52"
        Me.LayoutControlItem52.Size = New System.Drawing.Size(356, 28)
        Me.LayoutControlItem52.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem52.Text = "LayoutControlItem52"
        Me.LayoutControlItem52.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem52.TextToControlDistance = 0
        Me.LayoutControlItem52.TextVisible = False
        '
        'lciAllowAppointmentChangeConfirmation
        '
        Me.lciAllowAppointmentChangeConfirmation.Control = Me.chkAllowAppointmentChangeConfirmation
        Me.lciAllowAppointmentChangeConfirmation.CustomizationFormText = "lciAllowAppointmentChangeConfirmation"
        Me.lciAllowAppointmentChangeConfirmation.Location = New System.Drawing.Point(0, 108)
        Me.lciAllowAppointmentChangeConfirmation.Name = "lciAllowAppointmentChangeConfirmation"
        Me.lciAllowAppointmentChangeConfirmation.Size = New System.Drawing.Size(511, 27)
        Me.lciAllowAppointmentChangeConfirmation.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.lciAllowAppointmentChangeConfirmation.Text = "lciAllowAppointmentChangeConfirmation"
        Me.lciAllowAppointmentChangeConfirmation.TextSize = New System.Drawing.Size(0, 0)
        Me.lciAllowAppointmentChangeConfirmation.TextToControlDistance = 0
        Me.lciAllowAppointmentChangeConfirmation.TextVisible = False
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 594)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(511, 16)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 549)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(511, 17)
        Me.EmptySpaceItem8.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'tbpClientPrefs
        '
        Me.tbpClientPrefs.Controls.Add(Me.chkShowBodyChart)
        Me.tbpClientPrefs.Controls.Add(Me.LabelControl3)
        Me.tbpClientPrefs.Controls.Add(Me.btnBodyChart)
        Me.tbpClientPrefs.Controls.Add(Me.GroupControl6)
        Me.tbpClientPrefs.Controls.Add(Me.grpClientDetailsLayout)
        Me.tbpClientPrefs.Controls.Add(Me.GroupControl4)
        Me.tbpClientPrefs.Controls.Add(Me.chkShowClientImage)
        Me.tbpClientPrefs.Controls.Add(Me.chkAllPractitionersCanSeeAllClientDetails)
        Me.tbpClientPrefs.Controls.Add(Me.chkIncludeInactiveClientsInClientList)
        Me.tbpClientPrefs.Controls.Add(Me.chkLastFirstName)
        Me.tbpClientPrefs.Controls.Add(Me.chkShowClientDetailsOnStart)
        Me.tbpClientPrefs.Name = "tbpClientPrefs"
        Me.tbpClientPrefs.Size = New System.Drawing.Size(531, 630)
        Me.tbpClientPrefs.Text = "Client Details"
        '
        'chkShowBodyChart
        '
        Me.chkShowBodyChart.Location = New System.Drawing.Point(32, 119)
        Me.chkShowBodyChart.Name = "chkShowBodyChart"
        Me.chkShowBodyChart.Properties.Caption = ""
        Me.chkShowBodyChart.Size = New System.Drawing.Size(20, 19)
        Me.chkShowBodyChart.TabIndex = 31
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(58, 121)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(125, 13)
        Me.LabelControl3.TabIndex = 30
        Me.LabelControl3.Text = "Default Body Chart Image"
        '
        'btnBodyChart
        '
        Me.btnBodyChart.Location = New System.Drawing.Point(189, 118)
        Me.btnBodyChart.Name = "btnBodyChart"
        Me.btnBodyChart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnBodyChart.Size = New System.Drawing.Size(297, 20)
        Me.btnBodyChart.TabIndex = 29
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.sbAllocateClientIDs)
        Me.GroupControl6.Controls.Add(Me.LabelControl23)
        Me.GroupControl6.Controls.Add(Me.tePreview)
        Me.GroupControl6.Controls.Add(Me.teFormat)
        Me.GroupControl6.Controls.Add(Me.LabelControl22)
        Me.GroupControl6.Controls.Add(Me.LabelControl21)
        Me.GroupControl6.Controls.Add(Me.LabelControl18)
        Me.GroupControl6.Controls.Add(Me.teLastClientIDNumber)
        Me.GroupControl6.Controls.Add(Me.seDigits)
        Me.GroupControl6.Location = New System.Drawing.Point(31, 475)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(455, 137)
        Me.GroupControl6.TabIndex = 28
        Me.GroupControl6.Text = "Client ID Formatting"
        '
        'sbAllocateClientIDs
        '
        Me.sbAllocateClientIDs.Image = My.Resources.Resources.info_16
        Me.sbAllocateClientIDs.Location = New System.Drawing.Point(252, 93)
        Me.sbAllocateClientIDs.Name = "sbAllocateClientIDs"
        Me.sbAllocateClientIDs.Size = New System.Drawing.Size(187, 39)
        Me.sbAllocateClientIDs.TabIndex = 8
        Me.sbAllocateClientIDs.Text = "Allocate Client ID's"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(14, 86)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl23.TabIndex = 6
        Me.LabelControl23.Text = "# of Digits:"
        '
        'tePreview
        '
        Me.tePreview.EditValue = "MP-0001"
        Me.tePreview.Location = New System.Drawing.Point(250, 51)
        Me.tePreview.Name = "tePreview"
        Me.tePreview.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.tePreview.Properties.Appearance.Options.UseFont = True
        Me.tePreview.Properties.Appearance.Options.UseTextOptions = True
        Me.tePreview.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tePreview.Properties.ReadOnly = True
        Me.tePreview.Size = New System.Drawing.Size(190, 30)
        Me.tePreview.TabIndex = 5
        '
        'teFormat
        '
        Me.teFormat.EditValue = "MP-{0}"
        Me.teFormat.Location = New System.Drawing.Point(14, 51)
        Me.teFormat.Name = "teFormat"
        Me.teFormat.Properties.Appearance.Options.UseTextOptions = True
        Me.teFormat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.teFormat.Properties.Mask.EditMask = "{0}"
        Me.teFormat.Size = New System.Drawing.Size(208, 20)
        Me.teFormat.TabIndex = 4
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(252, 32)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl22.TabIndex = 3
        Me.LabelControl22.Text = "Preview:"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(14, 32)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl21.TabIndex = 2
        Me.LabelControl21.Text = "Format:"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(158, 86)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl18.TabIndex = 1
        Me.LabelControl18.Text = "Last Number:"
        '
        'teLastClientIDNumber
        '
        Me.teLastClientIDNumber.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.teLastClientIDNumber.Location = New System.Drawing.Point(158, 105)
        Me.teLastClientIDNumber.Name = "teLastClientIDNumber"
        Me.teLastClientIDNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.teLastClientIDNumber.Properties.Appearance.Options.UseFont = True
        Me.teLastClientIDNumber.Properties.Appearance.Options.UseTextOptions = True
        Me.teLastClientIDNumber.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.teLastClientIDNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teLastClientIDNumber.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.teLastClientIDNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.teLastClientIDNumber.Properties.MaxValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.teLastClientIDNumber.Size = New System.Drawing.Size(64, 20)
        Me.teLastClientIDNumber.TabIndex = 0
        '
        'seDigits
        '
        Me.seDigits.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seDigits.Location = New System.Drawing.Point(14, 105)
        Me.seDigits.Name = "seDigits"
        Me.seDigits.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.seDigits.Properties.Appearance.Options.UseFont = True
        Me.seDigits.Properties.Appearance.Options.UseTextOptions = True
        Me.seDigits.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.seDigits.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seDigits.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.seDigits.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.seDigits.Properties.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.seDigits.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seDigits.Size = New System.Drawing.Size(68, 20)
        Me.seDigits.TabIndex = 7
        '
        'grpClientDetailsLayout
        '
        Me.grpClientDetailsLayout.Controls.Add(Me.btnSavePracticeLayout)
        Me.grpClientDetailsLayout.Controls.Add(Me.rgrpLayoutSource)
        Me.grpClientDetailsLayout.Controls.Add(Me.GroupControl2)
        Me.grpClientDetailsLayout.Controls.Add(Me.GroupControl3)
        Me.grpClientDetailsLayout.Location = New System.Drawing.Point(31, 275)
        Me.grpClientDetailsLayout.Name = "grpClientDetailsLayout"
        Me.grpClientDetailsLayout.Size = New System.Drawing.Size(455, 194)
        Me.grpClientDetailsLayout.TabIndex = 27
        Me.grpClientDetailsLayout.Text = "Client Details Layout"
        '
        'btnSavePracticeLayout
        '
        Me.btnSavePracticeLayout.Appearance.Options.UseTextOptions = True
        Me.btnSavePracticeLayout.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btnSavePracticeLayout.Enabled = False
        Me.btnSavePracticeLayout.Image = My.Resources.Resources.Save16
        Me.btnSavePracticeLayout.Location = New System.Drawing.Point(278, 26)
        Me.btnSavePracticeLayout.Name = "btnSavePracticeLayout"
        Me.btnSavePracticeLayout.Size = New System.Drawing.Size(169, 54)
        Me.btnSavePracticeLayout.TabIndex = 22
        Me.btnSavePracticeLayout.Text = "Save Practice Layout to Database (Admin password required)"
        '
        'rgrpLayoutSource
        '
        Me.rgrpLayoutSource.EditValue = 0
        Me.rgrpLayoutSource.Location = New System.Drawing.Point(10, 26)
        Me.rgrpLayoutSource.Name = "rgrpLayoutSource"
        Me.rgrpLayoutSource.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Use Personal layout"), New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Use Practice Layout (Network Version Only)")})
        Me.rgrpLayoutSource.Size = New System.Drawing.Size(262, 54)
        Me.rgrpLayoutSource.TabIndex = 21
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl13)
        Me.GroupControl2.Controls.Add(Me.btnRestoreLayoutFromFile)
        Me.GroupControl2.Location = New System.Drawing.Point(245, 86)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(202, 101)
        Me.GroupControl2.TabIndex = 19
        Me.GroupControl2.Text = "Restore from saved file"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl13.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(5, 55)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(193, 46)
    End Sub

#End Region

End Class
