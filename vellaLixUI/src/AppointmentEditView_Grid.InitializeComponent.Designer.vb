Partial Class AppointmentEditView_Grid
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppointmentEditView_Grid))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Me.chkSendEmailReminder = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.meNotesCasual = New DevExpress.XtraEditors.MemoEdit
        Me.cboCancellationReason = New DevExpress.XtraEditors.LookUpEdit
        Me.chkConfirmationLetterSent = New DevExpress.XtraEditors.CheckEdit
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.chkAppointmentCancelled = New DevExpress.XtraEditors.CheckEdit
        Me.dteConfirmationLetterSentDate = New DevExpress.XtraEditors.DateEdit
        Me.chkPhoneReminderSent = New DevExpress.XtraEditors.CheckEdit
        Me.chkPhoneReminder = New DevExpress.XtraEditors.CheckEdit
        Me.chkSMSRemindersSent = New DevExpress.XtraEditors.CheckEdit
        Me.chkSendSMSReminder = New DevExpress.XtraEditors.CheckEdit
        Me.picOutstandingBal = New DevExpress.XtraEditors.PictureEdit
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.txtAppointmentNotes = New DevExpress.XtraEditors.MemoExEdit
        Me.chkEmailReminderSent = New DevExpress.XtraEditors.CheckEdit
        Me.ddReminder = New DevExpress.XtraScheduler.UI.DurationEdit
        Me.txtProviderNo = New DevExpress.XtraEditors.TextEdit
        Me.txtAppointmentsThisYear = New DevExpress.XtraEditors.TextEdit
        Me.chkSendConfirmationLetter = New DevExpress.XtraEditors.CheckEdit
        Me.btnRecurrence = New DevExpress.XtraEditors.SimpleButton
        Me.dteAppointmentCreated = New DevExpress.XtraEditors.DateEdit
        Me.cboAppointmentCreatedBy = New DevExpress.XtraEditors.LookUpEdit
        Me.rgrpApptType = New DevExpress.XtraEditors.RadioGroup
        Me.txtReferralsRemaining = New DevExpress.XtraEditors.TextEdit
        Me.picRedFlag = New DevExpress.XtraEditors.PictureEdit
        Me.cboPractitioner = New DevExpress.XtraEditors.LookUpEdit
        Me.chkClientHasArrived = New DevExpress.XtraEditors.CheckEdit
        Me.grdConsultationType = New DevExpress.XtraEditors.GridLookUpEdit
        Me.gvConsultationItems = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colAccountName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colItemGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colItemCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colItemDescription = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDefaultConsultationDuration = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAccountColour = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cboClients = New DevExpress.XtraEditors.LookUpEdit
        Me.cboMeetings = New DevExpress.XtraEditors.LookUpEdit
        Me.ddReferral = New DevExpress.XtraEditors.LookUpEdit
        Me.mnuReferral = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuitmSetCurrentReferral = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNewClient = New DevExpress.XtraEditors.SimpleButton
        Me.dtStart = New DevExpress.XtraEditors.DateEdit
        Me.checkAllDay = New DevExpress.XtraEditors.CheckEdit
        Me.edStatus = New DevExpress.XtraScheduler.UI.AppointmentStatusEdit
        Me.timeStart = New DevExpress.XtraEditors.TimeEdit
        Me.chkReminder = New DevExpress.XtraEditors.CheckEdit
        Me.dtEnd = New DevExpress.XtraEditors.DateEdit
        Me.timeEnd = New DevExpress.XtraEditors.TimeEdit
        Me.edLabel = New DevExpress.XtraScheduler.UI.AppointmentLabelEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lcgAppointmentDetails = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lciConsultationType = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciEnd = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciPractitioner = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lciStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lciNotes = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciStart = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lciLocation = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lcgReferrals = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lciReferral = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciReferralThisYear = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciReferralRemaining = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lcgReminders = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciCancelledCheckBox = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciCancelledReason = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lciNewClientButton = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lciTypeSelectionGroup = New DevExpress.XtraLayout.LayoutControlItem
        Me.lcgAppointmentType = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.esiOR = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lcgNotesForCasualType = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.chkSendEmailReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.meNotesCasual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCancellationReason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConfirmationLetterSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAppointmentCancelled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteConfirmationLetterSentDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteConfirmationLetterSentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPhoneReminderSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPhoneReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSMSRemindersSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendSMSReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutstandingBal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAppointmentNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEmailReminderSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProviderNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAppointmentsThisYear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendConfirmationLetter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteAppointmentCreated.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteAppointmentCreated.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAppointmentCreatedBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpApptType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReferralsRemaining.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRedFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPractitioner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClientHasArrived.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdConsultationType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvConsultationItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboClients.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMeetings.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddReferral.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuReferral.SuspendLayout()
        CType(Me.dtStart.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkAllDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEnd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAppointmentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciConsultationType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciPractitioner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgReferrals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciReferral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciReferralThisYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciReferralRemaining, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgReminders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciCancelledCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciCancelledReason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciNewClientButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciTypeSelectionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAppointmentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.esiOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgNotesForCasualType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSendEmailReminder
        '
        Me.chkSendEmailReminder.Location = New System.Drawing.Point(24, 456)
        Me.chkSendEmailReminder.Name = "chkSendEmailReminder"
        Me.chkSendEmailReminder.Properties.Caption = "Email Reminder"
        Me.chkSendEmailReminder.Size = New System.Drawing.Size(94, 19)
        Me.chkSendEmailReminder.StyleController = Me.LayoutControl1
        Me.chkSendEmailReminder.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AutoScroll = False
        Me.LayoutControl1.Controls.Add(Me.meNotesCasual)
        Me.LayoutControl1.Controls.Add(Me.cboCancellationReason)
        Me.LayoutControl1.Controls.Add(Me.chkConfirmationLetterSent)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.chkAppointmentCancelled)
        Me.LayoutControl1.Controls.Add(Me.dteConfirmationLetterSentDate)
        Me.LayoutControl1.Controls.Add(Me.chkPhoneReminderSent)
        Me.LayoutControl1.Controls.Add(Me.chkPhoneReminder)
        Me.LayoutControl1.Controls.Add(Me.chkSMSRemindersSent)
        Me.LayoutControl1.Controls.Add(Me.chkSendSMSReminder)
        Me.LayoutControl1.Controls.Add(Me.picOutstandingBal)
        Me.LayoutControl1.Controls.Add(Me.btnOK)
        Me.LayoutControl1.Controls.Add(Me.txtAppointmentNotes)
        Me.LayoutControl1.Controls.Add(Me.chkEmailReminderSent)
        Me.LayoutControl1.Controls.Add(Me.ddReminder)
        Me.LayoutControl1.Controls.Add(Me.txtProviderNo)
        Me.LayoutControl1.Controls.Add(Me.txtAppointmentsThisYear)
        Me.LayoutControl1.Controls.Add(Me.chkSendConfirmationLetter)
        Me.LayoutControl1.Controls.Add(Me.btnRecurrence)
        Me.LayoutControl1.Controls.Add(Me.chkSendEmailReminder)
        Me.LayoutControl1.Controls.Add(Me.dteAppointmentCreated)
        Me.LayoutControl1.Controls.Add(Me.cboAppointmentCreatedBy)
        Me.LayoutControl1.Controls.Add(Me.rgrpApptType)
        Me.LayoutControl1.Controls.Add(Me.txtReferralsRemaining)
        Me.LayoutControl1.Controls.Add(Me.picRedFlag)
        Me.LayoutControl1.Controls.Add(Me.cboPractitioner)
        Me.LayoutControl1.Controls.Add(Me.chkClientHasArrived)
        Me.LayoutControl1.Controls.Add(Me.grdConsultationType)
        Me.LayoutControl1.Controls.Add(Me.cboClients)
        Me.LayoutControl1.Controls.Add(Me.cboMeetings)
        Me.LayoutControl1.Controls.Add(Me.ddReferral)
        Me.LayoutControl1.Controls.Add(Me.btnNewClient)
        Me.LayoutControl1.Controls.Add(Me.dtStart)
        Me.LayoutControl1.Controls.Add(Me.checkAllDay)
        Me.LayoutControl1.Controls.Add(Me.edStatus)
        Me.LayoutControl1.Controls.Add(Me.timeStart)
        Me.LayoutControl1.Controls.Add(Me.chkReminder)
        Me.LayoutControl1.Controls.Add(Me.dtEnd)
        Me.LayoutControl1.Controls.Add(Me.timeEnd)
        Me.LayoutControl1.Controls.Add(Me.edLabel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1033, 147, 320, 740)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(546, 572)
        Me.LayoutControl1.TabIndex = 28
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'meNotesCasual
        '
        Me.meNotesCasual.Location = New System.Drawing.Point(134, 109)
        Me.meNotesCasual.Name = "meNotesCasual"
        Me.meNotesCasual.Properties.NullValuePrompt = "Enter your notes here..."
        Me.meNotesCasual.Properties.NullValuePromptShowForEmptyValue = True
        Me.meNotesCasual.Size = New System.Drawing.Size(286, 56)
        Me.meNotesCasual.StyleController = Me.LayoutControl1
        Me.meNotesCasual.TabIndex = 28
        '
        'cboCancellationReason
        '
        Me.cboCancellationReason.Enabled = False
        Me.cboCancellationReason.Location = New System.Drawing.Point(175, 559)
        Me.cboCancellationReason.Name = "cboCancellationReason"
        Me.cboCancellationReason.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCancellationReason.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CancellationReasonGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CancellationReason", "Name2")})
        Me.cboCancellationReason.Properties.NullText = ""
        Me.cboCancellationReason.Properties.NullValuePrompt = "Select Cancellation Reason..."
        Me.cboCancellationReason.Properties.NullValuePromptShowForEmptyValue = True
        Me.cboCancellationReason.Size = New System.Drawing.Size(188, 20)
        Me.cboCancellationReason.StyleController = Me.LayoutControl1
        Me.cboCancellationReason.TabIndex = 18
        '
        'chkConfirmationLetterSent
        '
        Me.chkConfirmationLetterSent.Location = New System.Drawing.Point(171, 479)
        Me.chkConfirmationLetterSent.Name = "chkConfirmationLetterSent"
        Me.chkConfirmationLetterSent.Properties.Caption = "Confirmation Letter Printed"
        Me.chkConfirmationLetterSent.Size = New System.Drawing.Size(152, 19)
        Me.chkConfirmationLetterSent.StyleController = Me.LayoutControl1
        Me.chkConfirmationLetterSent.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.cancel_16
        Me.btnCancel.Location = New System.Drawing.Point(465, 559)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        '
        'chkAppointmentCancelled
        '
        Me.chkAppointmentCancelled.Location = New System.Drawing.Point(101, 559)
        Me.chkAppointmentCancelled.Name = "chkAppointmentCancelled"
        Me.chkAppointmentCancelled.Properties.Caption = "Cancelled"
        Me.chkAppointmentCancelled.Size = New System.Drawing.Size(70, 19)
        Me.chkAppointmentCancelled.StyleController = Me.LayoutControl1
        Me.chkAppointmentCancelled.TabIndex = 17
        '
        'dteConfirmationLetterSentDate
        '
        Me.dteConfirmationLetterSentDate.EditValue = Nothing
        Me.dteConfirmationLetterSentDate.Location = New System.Drawing.Point(392, 479)
        Me.dteConfirmationLetterSentDate.Name = "dteConfirmationLetterSentDate"
        Me.dteConfirmationLetterSentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteConfirmationLetterSentDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteConfirmationLetterSentDate.Size = New System.Drawing.Size(130, 20)
        Me.dteConfirmationLetterSentDate.StyleController = Me.LayoutControl1
        Me.dteConfirmationLetterSentDate.TabIndex = 9
        '
        'chkPhoneReminderSent
        '
        Me.chkPhoneReminderSent.Location = New System.Drawing.Point(327, 456)
        Me.chkPhoneReminderSent.Name = "chkPhoneReminderSent"
        Me.chkPhoneReminderSent.Properties.Caption = "Called"
        Me.chkPhoneReminderSent.Size = New System.Drawing.Size(52, 19)
        Me.chkPhoneReminderSent.StyleController = Me.LayoutControl1
        Me.chkPhoneReminderSent.TabIndex = 3
        '
        'chkPhoneReminder
        '
        Me.chkPhoneReminder.Location = New System.Drawing.Point(171, 456)
        Me.chkPhoneReminder.Name = "chkPhoneReminder"
        Me.chkPhoneReminder.Properties.Caption = "Phone Reminder"
        Me.chkPhoneReminder.Size = New System.Drawing.Size(152, 19)
        Me.chkPhoneReminder.StyleController = Me.LayoutControl1
        Me.chkPhoneReminder.TabIndex = 2
        '
        'chkSMSRemindersSent
        '
        Me.chkSMSRemindersSent.Location = New System.Drawing.Point(477, 456)
        Me.chkSMSRemindersSent.Name = "chkSMSRemindersSent"
        Me.chkSMSRemindersSent.Properties.Caption = "Sent"
        Me.chkSMSRemindersSent.Size = New System.Drawing.Size(45, 19)
        Me.chkSMSRemindersSent.StyleController = Me.LayoutControl1
        Me.chkSMSRemindersSent.TabIndex = 5
        '
        'chkSendSMSReminder
        '
        Me.chkSendSMSReminder.Location = New System.Drawing.Point(383, 456)
        Me.chkSendSMSReminder.Name = "chkSendSMSReminder"
        Me.chkSendSMSReminder.Properties.Caption = "SMS Reminder"
        Me.chkSendSMSReminder.Size = New System.Drawing.Size(90, 19)
        Me.chkSendSMSReminder.StyleController = Me.LayoutControl1
        Me.chkSendSMSReminder.TabIndex = 4
        '
        'picOutstandingBal
        '
        Me.picOutstandingBal.EditValue = My.Resources.Resources.sign_dollar_info_16
        Me.picOutstandingBal.Location = New System.Drawing.Point(400, 43)
        Me.picOutstandingBal.Name = "picOutstandingBal"
        Me.picOutstandingBal.Size = New System.Drawing.Size(20, 20)
        Me.picOutstandingBal.StyleController = Me.LayoutControl1
        Me.picOutstandingBal.TabIndex = 2
        Me.picOutstandingBal.Visible = False
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Image = My.Resources.Resources.ok_16
        Me.btnOK.Location = New System.Drawing.Point(377, 559)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 22)
        Me.btnOK.StyleController = Me.LayoutControl1
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "OK"
        '
        'txtAppointmentNotes
        '
        Me.txtAppointmentNotes.AllowDrop = True
        Me.txtAppointmentNotes.Location = New System.Drawing.Point(133, 361)
        Me.txtAppointmentNotes.Name = "txtAppointmentNotes"
        Me.txtAppointmentNotes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtAppointmentNotes.Properties.PopupFormSize = New System.Drawing.Size(386, 150)
        Me.txtAppointmentNotes.Properties.ShowIcon = False
        Me.txtAppointmentNotes.Size = New System.Drawing.Size(401, 20)
        Me.txtAppointmentNotes.StyleController = Me.LayoutControl1
        Me.txtAppointmentNotes.TabIndex = 10
        '
        'chkEmailReminderSent
        '
        Me.chkEmailReminderSent.Location = New System.Drawing.Point(122, 456)
        Me.chkEmailReminderSent.Name = "chkEmailReminderSent"
        Me.chkEmailReminderSent.Properties.Caption = "Sent"
        Me.chkEmailReminderSent.Size = New System.Drawing.Size(45, 19)
        Me.chkEmailReminderSent.StyleController = Me.LayoutControl1
        Me.chkEmailReminderSent.TabIndex = 1
        '
        'ddReminder
        '
        Me.ddReminder.Enabled = False
        Me.ddReminder.Location = New System.Drawing.Point(430, 249)
        Me.ddReminder.Name = "ddReminder"
        Me.ddReminder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddReminder.Properties.ShowEmptyItem = False
        Me.ddReminder.Size = New System.Drawing.Size(104, 20)
        Me.ddReminder.StyleController = Me.LayoutControl1
        Me.ddReminder.TabIndex = 25
        '
        'txtProviderNo
        '
        Me.txtProviderNo.Location = New System.Drawing.Point(344, 221)
        Me.txtProviderNo.Name = "txtProviderNo"
        Me.txtProviderNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtProviderNo.Properties.Appearance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.txtProviderNo.Properties.Appearance.Options.UseFont = True
        Me.txtProviderNo.Properties.Appearance.Options.UseForeColor = True
        Me.txtProviderNo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtProviderNo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtProviderNo.Properties.ReadOnly = True
        Me.txtProviderNo.Size = New System.Drawing.Size(82, 20)
        Me.txtProviderNo.StyleController = Me.LayoutControl1
        Me.txtProviderNo.TabIndex = 27
        Me.txtProviderNo.ToolTip = "Referrer Provider Number"
        '
        'txtAppointmentsThisYear
        '
        Me.txtAppointmentsThisYear.Location = New System.Drawing.Point(430, 221)
        Me.txtAppointmentsThisYear.Name = "txtAppointmentsThisYear"
        Me.txtAppointmentsThisYear.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtAppointmentsThisYear.Properties.Appearance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.txtAppointmentsThisYear.Properties.Appearance.Options.UseFont = True
        Me.txtAppointmentsThisYear.Properties.Appearance.Options.UseForeColor = True
        Me.txtAppointmentsThisYear.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAppointmentsThisYear.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtAppointmentsThisYear.Properties.ReadOnly = True
        Me.txtAppointmentsThisYear.Size = New System.Drawing.Size(50, 20)
        Me.txtAppointmentsThisYear.StyleController = Me.LayoutControl1
        Me.txtAppointmentsThisYear.TabIndex = 27
        Me.txtAppointmentsThisYear.ToolTip = "Appointments this Year"
        '
        'chkSendConfirmationLetter
        '
        Me.chkSendConfirmationLetter.Location = New System.Drawing.Point(24, 479)
        Me.chkSendConfirmationLetter.Name = "chkSendConfirmationLetter"
        Me.chkSendConfirmationLetter.Properties.Caption = "Send Confirmation Letter"
        Me.chkSendConfirmationLetter.Size = New System.Drawing.Size(143, 19)
        Me.chkSendConfirmationLetter.StyleController = Me.LayoutControl1
        Me.chkSendConfirmationLetter.TabIndex = 6
        '
        'btnRecurrence
        '
        Me.btnRecurrence.Image = My.Resources.Resources.reload_16
        Me.btnRecurrence.Location = New System.Drawing.Point(12, 559)
        Me.btnRecurrence.Name = "btnRecurrence"
        Me.btnRecurrence.Size = New System.Drawing.Size(85, 22)
        Me.btnRecurrence.StyleController = Me.LayoutControl1
        Me.btnRecurrence.TabIndex = 16
        Me.btnRecurrence.Text = "Recurrence"
        '
        'dteAppointmentCreated
        '
        Me.dteAppointmentCreated.EditValue = Nothing
        Me.dteAppointmentCreated.Enabled = False
        Me.dteAppointmentCreated.Location = New System.Drawing.Point(133, 525)
        Me.dteAppointmentCreated.Name = "dteAppointmentCreated"
        Me.dteAppointmentCreated.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteAppointmentCreated.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteAppointmentCreated.Size = New System.Drawing.Size(94, 20)
        Me.dteAppointmentCreated.StyleController = Me.LayoutControl1
        Me.dteAppointmentCreated.TabIndex = 14
        '
        'cboAppointmentCreatedBy
        '
        Me.cboAppointmentCreatedBy.Enabled = False
        Me.cboAppointmentCreatedBy.Location = New System.Drawing.Point(362, 525)
        Me.cboAppointmentCreatedBy.Name = "cboAppointmentCreatedBy"
        Me.cboAppointmentCreatedBy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAppointmentCreatedBy.Properties.NullText = ""
        Me.cboAppointmentCreatedBy.Size = New System.Drawing.Size(172, 20)
        Me.cboAppointmentCreatedBy.StyleController = Me.LayoutControl1
        Me.cboAppointmentCreatedBy.TabIndex = 15
        '
        'rgrpApptType
        '
        Me.rgrpApptType.EditValue = 1
        Me.rgrpApptType.Location = New System.Drawing.Point(24, 43)
        Me.rgrpApptType.Name = "rgrpApptType"
        Me.rgrpApptType.Properties.Columns = 1
        Me.rgrpApptType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Client"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Meeting"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Casual")})
        Me.rgrpApptType.Size = New System.Drawing.Size(90, 122)
        Me.rgrpApptType.StyleController = Me.LayoutControl1
        Me.rgrpApptType.TabIndex = 0
        Me.rgrpApptType.TabStop = False
        '
        'txtReferralsRemaining
        '
        Me.txtReferralsRemaining.EditValue = "N/A"
        Me.txtReferralsRemaining.Location = New System.Drawing.Point(484, 221)
        Me.txtReferralsRemaining.Name = "txtReferralsRemaining"
        Me.txtReferralsRemaining.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtReferralsRemaining.Properties.Appearance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.txtReferralsRemaining.Properties.Appearance.Options.UseFont = True
        Me.txtReferralsRemaining.Properties.Appearance.Options.UseForeColor = True
        Me.txtReferralsRemaining.Properties.Appearance.Options.UseTextOptions = True
        Me.txtReferralsRemaining.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtReferralsRemaining.Properties.ReadOnly = True
        Me.txtReferralsRemaining.Size = New System.Drawing.Size(50, 20)
        Me.txtReferralsRemaining.StyleController = Me.LayoutControl1
        Me.txtReferralsRemaining.TabIndex = 3
        Me.txtReferralsRemaining.ToolTip = "Remaining Appointments"
        '
        'picRedFlag
        '
        Me.picRedFlag.EditValue = My.Resources.Resources.redFlag
        Me.picRedFlag.Location = New System.Drawing.Point(376, 43)
        Me.picRedFlag.Name = "picRedFlag"
        Me.picRedFlag.Size = New System.Drawing.Size(20, 20)
        Me.picRedFlag.StyleController = Me.LayoutControl1
        Me.picRedFlag.TabIndex = 2
        Me.picRedFlag.Visible = False
        '
        'cboPractitioner
        '
        Me.cboPractitioner.Location = New System.Drawing.Point(133, 305)
        Me.cboPractitioner.Name = "cboPractitioner"
        Me.cboPractitioner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPractitioner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CalendarVisibilityPractitionerID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CalendarPractitionerFullName", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.cboPractitioner.Properties.NullText = ""
        Me.cboPractitioner.Properties.NullValuePrompt = "Select a Practitioner..."
        Me.cboPractitioner.Properties.NullValuePromptShowForEmptyValue = True
        Me.cboPractitioner.Properties.ShowHeader = False
        Me.cboPractitioner.Size = New System.Drawing.Size(293, 20)
        Me.cboPractitioner.StyleController = Me.LayoutControl1
        Me.cboPractitioner.TabIndex = 8
        '
        'chkClientHasArrived
        '
        Me.chkClientHasArrived.Location = New System.Drawing.Point(352, 389)
        Me.chkClientHasArrived.Name = "chkClientHasArrived"
        Me.chkClientHasArrived.Properties.Caption = "Client Has Arrived"
        Me.chkClientHasArrived.Size = New System.Drawing.Size(182, 19)
        Me.chkClientHasArrived.StyleController = Me.LayoutControl1
        Me.chkClientHasArrived.TabIndex = 13
        Me.chkClientHasArrived.Visible = False
        '
        'grdConsultationType
        '
        Me.grdConsultationType.EditValue = ""
        Me.grdConsultationType.Location = New System.Drawing.Point(133, 193)
        Me.grdConsultationType.Name = "grdConsultationType"
        Me.grdConsultationType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.grdConsultationType.Properties.ImmediatePopup = True
        Me.grdConsultationType.Properties.NullText = ""
        Me.grdConsultationType.Properties.NullValuePrompt = "Select a Consultation Item..."
        Me.grdConsultationType.Properties.NullValuePromptShowForEmptyValue = True
        Me.grdConsultationType.Properties.PopupFormMinSize = New System.Drawing.Size(385, 0)
        Me.grdConsultationType.Properties.View = Me.gvConsultationItems
        Me.grdConsultationType.Size = New System.Drawing.Size(293, 20)
        Me.grdConsultationType.StyleController = Me.LayoutControl1
        Me.grdConsultationType.TabIndex = 1
        '
        'gvConsultationItems
        '
        Me.gvConsultationItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAccountName, Me.colItemGUID, Me.colItemCode, Me.colItemDescription, Me.colDefaultConsultationDuration, Me.colAccountColour})
        Me.gvConsultationItems.CustomizationFormBounds = New System.Drawing.Rectangle(1064, 402, 216, 178)
        Me.gvConsultationItems.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvConsultationItems.GroupCount = 1
        Me.gvConsultationItems.Name = "gvConsultationItems"
        Me.gvConsultationItems.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvConsultationItems.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvConsultationItems.OptionsBehavior.Editable = False
        Me.gvConsultationItems.OptionsCustomization.AllowFilter = False
        Me.gvConsultationItems.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvConsultationItems.OptionsView.ShowAutoFilterRow = True
        Me.gvConsultationItems.OptionsView.ShowGroupPanel = False
        Me.gvConsultationItems.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAccountName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colItemDescription, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colAccountName
        '
        Me.colAccountName.Caption = "Category"
        Me.colAccountName.FieldName = "AccountName"
        Me.colAccountName.Name = "colAccountName"
        Me.colAccountName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        '
        'colItemGUID
        '
        Me.colItemGUID.Caption = "ItemGUID"
        Me.colItemGUID.FieldName = "ItemGUID"
        Me.colItemGUID.Name = "colItemGUID"
        '
        'colItemCode
        '
        Me.colItemCode.Caption = "Item Code"
        Me.colItemCode.FieldName = "ItemCode"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.Visible = True
        Me.colItemCode.VisibleIndex = 0
        '
        'colItemDescription
        '
        Me.colItemDescription.Caption = "Description"
        Me.colItemDescription.FieldName = "ItemDescription"
        Me.colItemDescription.Name = "colItemDescription"
        Me.colItemDescription.Visible = True
        Me.colItemDescription.VisibleIndex = 1
        '
        'colDefaultConsultationDuration
        '
        Me.colDefaultConsultationDuration.Caption = "Default Duration"
        Me.colDefaultConsultationDuration.FieldName = "DefaultConsultationDuration"
        Me.colDefaultConsultationDuration.Name = "colDefaultConsultationDuration"
        Me.colDefaultConsultationDuration.Visible = True
        Me.colDefaultConsultationDuration.VisibleIndex = 2
        '
        'colAccountColour
        '
        Me.colAccountColour.Caption = "AccountColour"
        Me.colAccountColour.FieldName = "AccountColour"
        Me.colAccountColour.Name = "colAccountColour"
        '
        'cboClients
        '
        Me.cboClients.Location = New System.Drawing.Point(134, 43)
        Me.cboClients.Name = "cboClients"
        Me.cboClients.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboClients.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RedFlag", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RedFlagNote", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.cboClients.Properties.NullText = ""
        Me.cboClients.Properties.NullValuePrompt = "Select a Client..."
        Me.cboClients.Properties.NullValuePromptShowForEmptyValue = True
        Me.cboClients.Properties.ShowHeader = False
        Me.cboClients.Size = New System.Drawing.Size(228, 20)
        Me.cboClients.StyleController = Me.LayoutControl1
        Me.cboClients.TabIndex = 0
        '
        'cboMeetings
        '
        Me.cboMeetings.Enabled = False
        Me.cboMeetings.Location = New System.Drawing.Point(134, 85)
        Me.cboMeetings.Name = "cboMeetings"
        Me.cboMeetings.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMeetings.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.cboMeetings.Properties.NullText = ""
        Me.cboMeetings.Properties.NullValuePrompt = "Select a Meeting Type..."
        Me.cboMeetings.Properties.NullValuePromptShowForEmptyValue = True
        Me.cboMeetings.Properties.ShowHeader = False
        Me.cboMeetings.Size = New System.Drawing.Size(228, 20)
        Me.cboMeetings.StyleController = Me.LayoutControl1
        Me.cboMeetings.TabIndex = 1
        '
        'ddReferral
        '
        Me.ddReferral.Location = New System.Drawing.Point(133, 221)
        Me.ddReferral.Name = "ddReferral"
        Me.ddReferral.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipTitleItem1.Text = "Clear Referral"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Clear the currently selected Referral."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.ddReferral.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Clear Referral box", Nothing, SuperToolTip1, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus)})
        Me.ddReferral.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferrerFullName", 150, "Referrer"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferrerProviderID", "ProviderID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralDate", "Date", 50, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralDurationNoOfVisits", "Total Visits"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EAPReferralQtyUsed", "Used"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EAPReferralNumber", 50, "Referral No"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsCurrentReferral", "Current Referral", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name29", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.ddReferral.Properties.ContextMenuStrip = Me.mnuReferral
        Me.ddReferral.Properties.NullText = ""
        Me.ddReferral.Properties.NullValuePrompt = "(No Referral)"
        Me.ddReferral.Properties.NullValuePromptShowForEmptyValue = True
        Me.ddReferral.Properties.PopupFormMinSize = New System.Drawing.Size(200, 0)
        Me.ddReferral.Properties.PopupWidth = 300
        Me.ddReferral.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ddReferral.Size = New System.Drawing.Size(207, 20)
        Me.ddReferral.StyleController = Me.LayoutControl1
        Me.ddReferral.TabIndex = 2
        '
        'mnuReferral
        '
        Me.mnuReferral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuitmSetCurrentReferral})
        Me.mnuReferral.Name = "mnuReferral"
        Me.mnuReferral.Size = New System.Drawing.Size(191, 26)
        '
        'mnuitmSetCurrentReferral
        '
        Me.mnuitmSetCurrentReferral.Name = "mnuitmSetCurrentReferral"
        Me.mnuitmSetCurrentReferral.Size = New System.Drawing.Size(190, 22)
        Me.mnuitmSetCurrentReferral.Text = "Set as Current Referral"
        Me.mnuitmSetCurrentReferral.ToolTipText = "Set the Current Referral for this Client to the selected value"
        '
        'btnNewClient
        '
        Me.btnNewClient.Image = My.Resources.Resources.administrator_add_16
        Me.btnNewClient.Location = New System.Drawing.Point(446, 12)
        Me.btnNewClient.Name = "btnNewClient"
        Me.btnNewClient.Size = New System.Drawing.Size(88, 22)
        Me.btnNewClient.StyleController = Me.LayoutControl1
        Me.btnNewClient.TabIndex = 21
        Me.btnNewClient.TabStop = False
        Me.btnNewClient.Text = "New Client"
        '
        'dtStart
        '
        Me.dtStart.EditValue = Nothing
        Me.dtStart.Location = New System.Drawing.Point(133, 249)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtStart.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtStart.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtStart.Size = New System.Drawing.Size(127, 20)
        Me.dtStart.StyleController = Me.LayoutControl1
        Me.dtStart.TabIndex = 4
        '
        'checkAllDay
        '
        Me.checkAllDay.Location = New System.Drawing.Point(287, 389)
        Me.checkAllDay.Name = "checkAllDay"
        Me.checkAllDay.Properties.Caption = "All Day"
        Me.checkAllDay.Size = New System.Drawing.Size(61, 19)
        Me.checkAllDay.StyleController = Me.LayoutControl1
        Me.checkAllDay.TabIndex = 12
        '
        'edStatus
        '
        Me.edStatus.Location = New System.Drawing.Point(133, 389)
        Me.edStatus.Name = "edStatus"
        Me.edStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edStatus.Size = New System.Drawing.Size(140, 20)
        Me.edStatus.StyleController = Me.LayoutControl1
        Me.edStatus.TabIndex = 11
        '
        'timeStart
        '
        Me.timeStart.EditValue = New Date(2006, 6, 3, 0, 0, 0, 0)
        Me.timeStart.Location = New System.Drawing.Point(274, 249)
        Me.timeStart.Name = "timeStart"
        Me.timeStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeStart.Properties.DisplayFormat.FormatString = "h:mm tt"
        Me.timeStart.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeStart.Properties.EditFormat.FormatString = "h:mm tt"
        Me.timeStart.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeStart.Properties.Mask.EditMask = "h:mm tt"
        Me.timeStart.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.timeStart.Size = New System.Drawing.Size(71, 20)
        Me.timeStart.StyleController = Me.LayoutControl1
        Me.timeStart.TabIndex = 5
        '
        'chkReminder
        '
        Me.chkReminder.Location = New System.Drawing.Point(359, 249)
        Me.chkReminder.Name = "chkReminder"
        Me.chkReminder.Properties.Caption = "Reminder"
        Me.chkReminder.Size = New System.Drawing.Size(67, 19)
        Me.chkReminder.StyleController = Me.LayoutControl1
        Me.chkReminder.TabIndex = 26
        '
        'dtEnd
        '
        Me.dtEnd.EditValue = Nothing
        Me.dtEnd.Location = New System.Drawing.Point(133, 277)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtEnd.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtEnd.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtEnd.Size = New System.Drawing.Size(127, 20)
        Me.dtEnd.StyleController = Me.LayoutControl1
        Me.dtEnd.TabIndex = 6
        '
        'timeEnd
        '
        Me.timeEnd.EditValue = New Date(2006, 6, 3, 0, 0, 0, 0)
        Me.timeEnd.Location = New System.Drawing.Point(274, 277)
        Me.timeEnd.Name = "timeEnd"
        Me.timeEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeEnd.Properties.DisplayFormat.FormatString = "h:mm tt"
        Me.timeEnd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeEnd.Properties.EditFormat.FormatString = "h:mm tt"
        Me.timeEnd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.timeEnd.Properties.Mask.EditMask = "h:mm tt"
        Me.timeEnd.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.timeEnd.Size = New System.Drawing.Size(71, 20)
        Me.timeEnd.StyleController = Me.LayoutControl1
        Me.timeEnd.TabIndex = 7
        '
        'edLabel
        '
        Me.edLabel.Location = New System.Drawing.Point(133, 333)
        Me.edLabel.Name = "edLabel"
        Me.edLabel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edLabel.Properties.NullValuePrompt = "Select a Location..."
        Me.edLabel.Properties.NullValuePromptShowForEmptyValue = True
        Me.edLabel.Properties.Sorted = True
        Me.edLabel.Size = New System.Drawing.Size(293, 20)
        Me.edLabel.StyleController = Me.LayoutControl1
        Me.edLabel.TabIndex = 9
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgAppointmentDetails, Me.EmptySpaceItem2, Me.lcgReminders, Me.EmptySpaceItem8, Me.EmptySpaceItem13, Me.LayoutControlItem32, Me.EmptySpaceItem14, Me.EmptySpaceItem15, Me.LayoutControlItem33, Me.LayoutControlItem34, Me.lciCancelledCheckBox, Me.lciCancelledReason, Me.LayoutControlItem37, Me.LayoutControlItem38, Me.EmptySpaceItem1, Me.EmptySpaceItem3, Me.lciNewClientButton, Me.EmptySpaceItem17, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(546, 593)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lcgAppointmentDetails
        '
        Me.lcgAppointmentDetails.CustomizationFormText = "Appointment Details"
        Me.lcgAppointmentDetails.GroupBordersVisible = False
        Me.lcgAppointmentDetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciConsultationType, Me.LayoutControlItem13, Me.LayoutControlItem12, Me.lciEnd, Me.LayoutControlItem14, Me.lciPractitioner, Me.EmptySpaceItem11, Me.lciStatus, Me.EmptySpaceItem9, Me.lciNotes, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.lciStart, Me.LayoutControlItem16, Me.EmptySpaceItem10, Me.EmptySpaceItem12, Me.EmptySpaceItem16, Me.lciLocation, Me.EmptySpaceItem18, Me.lcgReferrals})
        Me.lcgAppointmentDetails.Location = New System.Drawing.Point(0, 179)
        Me.lcgAppointmentDetails.Name = "lcgAppointmentDetails"
        Me.lcgAppointmentDetails.Size = New System.Drawing.Size(526, 224)
        Me.lcgAppointmentDetails.Text = "Appointment Details"
        '
        'lciConsultationType
        '
        Me.lciConsultationType.Control = Me.grdConsultationType
        Me.lciConsultationType.CustomizationFormText = "Consultation Type"
        Me.lciConsultationType.Location = New System.Drawing.Point(0, 0)
        Me.lciConsultationType.Name = "lciConsultationType"
        Me.lciConsultationType.Size = New System.Drawing.Size(418, 28)
        Me.lciConsultationType.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciConsultationType.Text = "Consultation Type"
        Me.lciConsultationType.TextSize = New System.Drawing.Size(118, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.chkReminder
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(347, 56)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(71, 28)
        Me.LayoutControlItem13.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.timeStart
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(262, 56)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(75, 28)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(75, 28)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(75, 28)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'lciEnd
        '
        Me.lciEnd.Control = Me.dtEnd
        Me.lciEnd.CustomizationFormText = "End Time"
        Me.lciEnd.Location = New System.Drawing.Point(0, 84)
        Me.lciEnd.MaxSize = New System.Drawing.Size(252, 28)
        Me.lciEnd.MinSize = New System.Drawing.Size(252, 28)
        Me.lciEnd.Name = "lciEnd"
        Me.lciEnd.Size = New System.Drawing.Size(252, 28)
        Me.lciEnd.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lciEnd.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciEnd.Text = "End Time"
        Me.lciEnd.TextSize = New System.Drawing.Size(118, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ddReminder
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(418, 56)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(108, 28)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(108, 28)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(108, 28)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'lciPractitioner
        '
        Me.lciPractitioner.Control = Me.cboPractitioner
        Me.lciPractitioner.CustomizationFormText = "Practitioner"
        Me.lciPractitioner.Location = New System.Drawing.Point(0, 112)
        Me.lciPractitioner.Name = "lciPractitioner"
        Me.lciPractitioner.Size = New System.Drawing.Size(418, 28)
        Me.lciPractitioner.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciPractitioner.Text = "Practitioner"
        Me.lciPractitioner.TextSize = New System.Drawing.Size(118, 13)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(252, 56)
        Me.EmptySpaceItem11.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem11.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(10, 56)
        Me.EmptySpaceItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem11.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'lciStatus
        '
        Me.lciStatus.Control = Me.edStatus
        Me.lciStatus.CustomizationFormText = "Status"
        Me.lciStatus.Location = New System.Drawing.Point(0, 196)
        Me.lciStatus.Name = "lciStatus"
        Me.lciStatus.Size = New System.Drawing.Size(265, 28)
        Me.lciStatus.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciStatus.Text = "Status"
        Me.lciStatus.TextSize = New System.Drawing.Size(118, 13)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(337, 56)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(10, 28)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'lciNotes
        '
        Me.lciNotes.Control = Me.txtAppointmentNotes
        Me.lciNotes.CustomizationFormText = "Notes"
        Me.lciNotes.Location = New System.Drawing.Point(0, 168)
        Me.lciNotes.Name = "lciNotes"
        Me.lciNotes.Size = New System.Drawing.Size(526, 28)
        Me.lciNotes.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciNotes.Text = "Notes"
        Me.lciNotes.TextSize = New System.Drawing.Size(118, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.checkAllDay
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(275, 196)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(65, 28)
        Me.LayoutControlItem21.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.chkClientHasArrived
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(340, 196)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(186, 28)
        Me.LayoutControlItem22.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'lciStart
        '
        Me.lciStart.Control = Me.dtStart
        Me.lciStart.CustomizationFormText = "Start TIme"
        Me.lciStart.Location = New System.Drawing.Point(0, 56)
        Me.lciStart.MaxSize = New System.Drawing.Size(252, 28)
        Me.lciStart.MinSize = New System.Drawing.Size(252, 28)
        Me.lciStart.Name = "lciStart"
        Me.lciStart.Size = New System.Drawing.Size(252, 28)
        Me.lciStart.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lciStart.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciStart.Text = "Start Time"
        Me.lciStart.TextSize = New System.Drawing.Size(118, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.timeEnd
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(262, 84)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(75, 28)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(75, 28)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(75, 28)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(265, 196)
        Me.EmptySpaceItem10.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem10.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(10, 28)
        Me.EmptySpaceItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem10.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(418, 0)
        Me.EmptySpaceItem12.MaxSize = New System.Drawing.Size(108, 0)
        Me.EmptySpaceItem12.MinSize = New System.Drawing.Size(108, 10)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(108, 28)
        Me.EmptySpaceItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem12.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem16
        '
        Me.EmptySpaceItem16.AllowHotTrack = False
        Me.EmptySpaceItem16.CustomizationFormText = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(418, 112)
        Me.EmptySpaceItem16.MaxSize = New System.Drawing.Size(108, 0)
        Me.EmptySpaceItem16.MinSize = New System.Drawing.Size(108, 10)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(108, 56)
        Me.EmptySpaceItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem16.Text = "EmptySpaceItem16"
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        '
        'lciLocation
        '
        Me.lciLocation.Control = Me.edLabel
        Me.lciLocation.CustomizationFormText = "Location"
        Me.lciLocation.Location = New System.Drawing.Point(0, 140)
        Me.lciLocation.Name = "lciLocation"
        Me.lciLocation.Size = New System.Drawing.Size(418, 28)
        Me.lciLocation.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciLocation.Text = "Location"
        Me.lciLocation.TextSize = New System.Drawing.Size(118, 13)
        '
        'EmptySpaceItem18
        '
        Me.EmptySpaceItem18.AllowHotTrack = False
        Me.EmptySpaceItem18.CustomizationFormText = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(337, 84)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(189, 28)
        Me.EmptySpaceItem18.Text = "EmptySpaceItem18"
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(0, 0)
        '
        'lcgReferrals
        '
        Me.lcgReferrals.CustomizationFormText = "lcgReferrals"
        Me.lcgReferrals.GroupBordersVisible = False
        Me.lcgReferrals.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciReferral, Me.lciReferralThisYear, Me.lciReferralRemaining, Me.LayoutControlItem1})
        Me.lcgReferrals.Location = New System.Drawing.Point(0, 28)
        Me.lcgReferrals.Name = "lcgReferrals"
        Me.lcgReferrals.Size = New System.Drawing.Size(526, 28)
        Me.lcgReferrals.Text = "lcgReferrals"
        '
        'lciReferral
        '
        Me.lciReferral.Control = Me.ddReferral
        Me.lciReferral.CustomizationFormText = "Referral"
        Me.lciReferral.Location = New System.Drawing.Point(0, 0)
        Me.lciReferral.MinSize = New System.Drawing.Size(175, 28)
        Me.lciReferral.Name = "lciReferral"
        Me.lciReferral.Size = New System.Drawing.Size(332, 28)
        Me.lciReferral.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lciReferral.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciReferral.Text = "Referral"
        Me.lciReferral.TextSize = New System.Drawing.Size(118, 13)
        '
        'lciReferralThisYear
        '
        Me.lciReferralThisYear.Control = Me.txtAppointmentsThisYear
        Me.lciReferralThisYear.CustomizationFormText = "LayoutControlItem9"
        Me.lciReferralThisYear.Location = New System.Drawing.Point(418, 0)
        Me.lciReferralThisYear.Name = "lciReferralThisYear"
        Me.lciReferralThisYear.Size = New System.Drawing.Size(54, 28)
        Me.lciReferralThisYear.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciReferralThisYear.Text = "lciReferralThisYear"
        Me.lciReferralThisYear.TextSize = New System.Drawing.Size(0, 0)
        Me.lciReferralThisYear.TextToControlDistance = 0
        Me.lciReferralThisYear.TextVisible = False
        '
        'lciReferralRemaining
        '
        Me.lciReferralRemaining.Control = Me.txtReferralsRemaining
        Me.lciReferralRemaining.CustomizationFormText = "LayoutControlItem10"
        Me.lciReferralRemaining.Location = New System.Drawing.Point(472, 0)
        Me.lciReferralRemaining.Name = "lciReferralRemaining"
        Me.lciReferralRemaining.Size = New System.Drawing.Size(54, 28)
        Me.lciReferralRemaining.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.lciReferralRemaining.Text = "lciReferralRemaining"
        Me.lciReferralRemaining.TextSize = New System.Drawing.Size(0, 0)
        Me.lciReferralRemaining.TextToControlDistance = 0
        Me.lciReferralRemaining.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtProviderNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(332, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(86, 28)
        Me.LayoutControlItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 2)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 169)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(424, 10)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'lcgReminders
        '
        Me.lcgReminders.CustomizationFormText = "Reminders"
        Me.lcgReminders.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem24, Me.LayoutControlItem31})
        Me.lcgReminders.Location = New System.Drawing.Point(0, 413)
        Me.lcgReminders.Name = "lcgReminders"
        Me.lcgReminders.Size = New System.Drawing.Size(526, 90)
        Me.lcgReminders.Text = "Reminders"
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.chkSendEmailReminder
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(98, 23)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.chkEmailReminderSent
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(98, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(49, 23)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.chkPhoneReminder
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(147, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(156, 23)
        Me.LayoutControlItem26.Text = "LayoutControlItem26"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.chkPhoneReminderSent
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(303, 0)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(56, 23)
        Me.LayoutControlItem27.Text = "LayoutControlItem27"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.chkSendSMSReminder
        Me.LayoutControlItem28.CustomizationFormText = "LayoutControlItem28"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(359, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(94, 23)
        Me.LayoutControlItem28.Text = "LayoutControlItem28"
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextToControlDistance = 0
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.chkSMSRemindersSent
        Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(453, 0)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(49, 23)
        Me.LayoutControlItem29.Text = "LayoutControlItem29"
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextToControlDistance = 0
        Me.LayoutControlItem29.TextVisible = False
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.chkConfirmationLetterSent
        Me.LayoutControlItem30.CustomizationFormText = "LayoutControlItem30"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(147, 23)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(156, 24)
        Me.LayoutControlItem30.Text = "LayoutControlItem30"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextToControlDistance = 0
        Me.LayoutControlItem30.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.chkSendConfirmationLetter
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.dteConfirmationLetterSentDate
        Me.LayoutControlItem31.CustomizationFormText = "Date Printed"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(303, 23)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem31.Text = "Date Printed"
        Me.LayoutControlItem31.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(60, 13)
        Me.LayoutControlItem31.TextToControlDistance = 5
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 403)
        Me.EmptySpaceItem8.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem8.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(526, 10)
        Me.EmptySpaceItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(219, 513)
        Me.EmptySpaceItem13.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem13.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(10, 24)
        Me.EmptySpaceItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.dteAppointmentCreated
        Me.LayoutControlItem32.CustomizationFormText = "Appointment Created"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 513)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(219, 24)
        Me.LayoutControlItem32.Text = "Appointment Created"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(118, 13)
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.AllowHotTrack = False
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(0, 503)
        Me.EmptySpaceItem14.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem14.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(526, 10)
        Me.EmptySpaceItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem14.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.AllowHotTrack = False
        Me.EmptySpaceItem15.CustomizationFormText = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(0, 537)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(526, 10)
        Me.EmptySpaceItem15.Text = "EmptySpaceItem15"
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.cboAppointmentCreatedBy
        Me.LayoutControlItem33.CustomizationFormText = "Appointment Created By"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(229, 513)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(297, 24)
        Me.LayoutControlItem33.Text = "Appointment Created By"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(118, 13)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.btnRecurrence
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 547)
        Me.LayoutControlItem34.MaxSize = New System.Drawing.Size(89, 26)
        Me.LayoutControlItem34.MinSize = New System.Drawing.Size(89, 26)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(89, 26)
        Me.LayoutControlItem34.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem34.Text = "LayoutControlItem34"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextToControlDistance = 0
        Me.LayoutControlItem34.TextVisible = False
        '
        'lciCancelledCheckBox
        '
        Me.lciCancelledCheckBox.Control = Me.chkAppointmentCancelled
        Me.lciCancelledCheckBox.CustomizationFormText = "LayoutControlItem35"
        Me.lciCancelledCheckBox.Location = New System.Drawing.Point(89, 547)
        Me.lciCancelledCheckBox.MaxSize = New System.Drawing.Size(74, 23)
        Me.lciCancelledCheckBox.MinSize = New System.Drawing.Size(74, 23)
        Me.lciCancelledCheckBox.Name = "lciCancelledCheckBox"
        Me.lciCancelledCheckBox.Size = New System.Drawing.Size(74, 26)
        Me.lciCancelledCheckBox.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lciCancelledCheckBox.Text = "lciCancelledCheckBox"
        Me.lciCancelledCheckBox.TextSize = New System.Drawing.Size(0, 0)
        Me.lciCancelledCheckBox.TextToControlDistance = 0
        Me.lciCancelledCheckBox.TextVisible = False
        '
        'lciCancelledReason
        '
        Me.lciCancelledReason.Control = Me.cboCancellationReason
        Me.lciCancelledReason.CustomizationFormText = "LayoutControlItem36"
        Me.lciCancelledReason.Location = New System.Drawing.Point(163, 547)
        Me.lciCancelledReason.Name = "lciCancelledReason"
        Me.lciCancelledReason.Size = New System.Drawing.Size(192, 26)
        Me.lciCancelledReason.Text = "lciCancelledReason"
        Me.lciCancelledReason.TextSize = New System.Drawing.Size(0, 0)
        Me.lciCancelledReason.TextToControlDistance = 0
        Me.lciCancelledReason.TextVisible = False
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.btnOK
        Me.LayoutControlItem37.CustomizationFormText = "LayoutControlItem37"
        Me.LayoutControlItem37.Location = New System.Drawing.Point(365, 547)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(78, 26)
        Me.LayoutControlItem37.Text = "LayoutControlItem37"
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextToControlDistance = 0
        Me.LayoutControlItem37.TextVisible = False
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Control = Me.btnCancel
        Me.LayoutControlItem38.CustomizationFormText = "LayoutControlItem38"
        Me.LayoutControlItem38.Location = New System.Drawing.Point(453, 547)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(73, 26)
        Me.LayoutControlItem38.Text = "LayoutControlItem38"
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextToControlDistance = 0
        Me.LayoutControlItem38.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(355, 547)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(10, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(443, 547)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(10, 26)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'lciNewClientButton
        '
        Me.lciNewClientButton.Control = Me.btnNewClient
        Me.lciNewClientButton.CustomizationFormText = "LayoutControlItem1"
        Me.lciNewClientButton.Location = New System.Drawing.Point(434, 0)
        Me.lciNewClientButton.Name = "lciNewClientButton"
        Me.lciNewClientButton.Size = New System.Drawing.Size(92, 179)
        Me.lciNewClientButton.Text = "lciNewClientButton"
        Me.lciNewClientButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lciNewClientButton.TextToControlDistance = 0
        Me.lciNewClientButton.TextVisible = False
        '
        'EmptySpaceItem17
        '
        Me.EmptySpaceItem17.AllowHotTrack = False
        Me.EmptySpaceItem17.CustomizationFormText = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(424, 0)
        Me.EmptySpaceItem17.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem17.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(10, 179)
        Me.EmptySpaceItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem17.Text = "EmptySpaceItem17"
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Select the Appointment Type"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciTypeSelectionGroup, Me.lcgAppointmentType, Me.EmptySpaceItem4, Me.lcgNotesForCasualType})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(424, 169)
        Me.LayoutControlGroup2.Text = "Select the Appointment Type"
        '
        'lciTypeSelectionGroup
        '
        Me.lciTypeSelectionGroup.Control = Me.rgrpApptType
        Me.lciTypeSelectionGroup.CustomizationFormText = "LayoutControlItem2"
        Me.lciTypeSelectionGroup.Location = New System.Drawing.Point(0, 0)
        Me.lciTypeSelectionGroup.MaxSize = New System.Drawing.Size(94, 0)
        Me.lciTypeSelectionGroup.MinSize = New System.Drawing.Size(94, 44)
        Me.lciTypeSelectionGroup.Name = "lciTypeSelectionGroup"
        Me.lciTypeSelectionGroup.Size = New System.Drawing.Size(94, 126)
        Me.lciTypeSelectionGroup.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lciTypeSelectionGroup.Text = "lciTypeSelectionGroup"
        Me.lciTypeSelectionGroup.TextSize = New System.Drawing.Size(0, 0)
        Me.lciTypeSelectionGroup.TextToControlDistance = 0
        Me.lciTypeSelectionGroup.TextVisible = False
        '
        'lcgAppointmentType
        '
        Me.lcgAppointmentType.CustomizationFormText = "Appointment Options"
        Me.lcgAppointmentType.GroupBordersVisible = False
        Me.lcgAppointmentType.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem3, Me.esiOR, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.EmptySpaceItem5, Me.EmptySpaceItem6})
        Me.lcgAppointmentType.Location = New System.Drawing.Point(110, 0)
        Me.lcgAppointmentType.Name = "lcgAppointmentType"
        Me.lcgAppointmentType.Size = New System.Drawing.Size(290, 66)
        Me.lcgAppointmentType.Text = "Appointment Options"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cboMeetings
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 42)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cboClients
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'esiOR
        '
        Me.esiOR.AllowHotTrack = False
        Me.esiOR.AppearanceItemCaption.Options.UseTextOptions = True
        Me.esiOR.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.esiOR.CustomizationFormText = "- Or -"
        Me.esiOR.Location = New System.Drawing.Point(0, 24)
        Me.esiOR.MaxSize = New System.Drawing.Size(0, 18)
        Me.esiOR.MinSize = New System.Drawing.Size(10, 18)
        Me.esiOR.Name = "esiOR"
        Me.esiOR.Size = New System.Drawing.Size(232, 18)
        Me.esiOR.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.esiOR.Text = "- Or -"
        Me.esiOR.TextSize = New System.Drawing.Size(118, 0)
        Me.esiOR.TextVisible = True
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.picRedFlag
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(242, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(24, 24)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.picOutstandingBal
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(266, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(24, 24)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(242, 24)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(48, 42)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(232, 0)
        Me.EmptySpaceItem6.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(10, 66)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(94, 0)
        Me.EmptySpaceItem4.MaxSize = New System.Drawing.Size(16, 0)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(16, 10)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(16, 126)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'lcgNotesForCasualType
        '
        Me.lcgNotesForCasualType.CustomizationFormText = "lcgNotesForCasualType"
        Me.lcgNotesForCasualType.GroupBordersVisible = False
        Me.lcgNotesForCasualType.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.lcgNotesForCasualType.Location = New System.Drawing.Point(110, 66)
        Me.lcgNotesForCasualType.Name = "lcgNotesForCasualType"
        Me.lcgNotesForCasualType.Size = New System.Drawing.Size(290, 60)
        Me.lcgNotesForCasualType.Text = "lcgNotesForCasualType"
        Me.lcgNotesForCasualType.TextVisible = False
        Me.lcgNotesForCasualType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.meNotesCasual
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(14, 60)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(290, 60)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'AppointmentEditView_Grid
        '
        Me.ClientSize = New System.Drawing.Size(546, 572)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AppointmentEditView_Grid"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Appointment"
        CType(Me.chkSendEmailReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.meNotesCasual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCancellationReason.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConfirmationLetterSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAppointmentCancelled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteConfirmationLetterSentDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteConfirmationLetterSentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPhoneReminderSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPhoneReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSMSRemindersSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendSMSReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutstandingBal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAppointmentNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEmailReminderSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProviderNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAppointmentsThisYear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendConfirmationLetter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteAppointmentCreated.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteAppointmentCreated.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAppointmentCreatedBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpApptType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReferralsRemaining.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRedFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPractitioner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClientHasArrived.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdConsultationType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvConsultationItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboClients.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMeetings.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddReferral.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuReferral.ResumeLayout(False)
        CType(Me.dtStart.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkAllDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEnd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAppointmentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciConsultationType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciPractitioner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgReferrals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciReferral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciReferralThisYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciReferralRemaining, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgReminders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciCancelledCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciCancelledReason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciNewClientButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciTypeSelectionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAppointmentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.esiOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgNotesForCasualType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
