Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reminders
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reminders))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition4 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition5 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.colAppointmentEmailReminder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAppointmentSMSReminder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSMSResult = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddSMSResult = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection
        Me.BarManager1 = New DevExpress.XtraBars.BarManager
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.barsubitmView = New DevExpress.XtraBars.BarSubItem
        Me.barchkitmEmail = New DevExpress.XtraBars.BarCheckItem
        Me.barchkitmSMS = New DevExpress.XtraBars.BarCheckItem
        Me.barchkitmIncludeSent = New DevExpress.XtraBars.BarCheckItem
        Me.btnSMSTemplate = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnEmailTemplate = New DevExpress.XtraEditors.SimpleButton
        Me.dteRemindersNav = New DevExpress.XtraScheduler.DateNavigator
        Me.btnSendSMS = New DevExpress.XtraEditors.SimpleButton
        Me.btnSendEmails = New DevExpress.XtraEditors.SimpleButton
        Me.AppointmentsGridControl = New DevExpress.XtraGrid.GridControl
        Me.gvReminders = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colAppointmentID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colClientID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colClientFirstLastName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAppointmentEmailReminderSent = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAppointmentSMSReminderSent = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAppointmentStartTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddTime = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.colPractitionerID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSendNow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnSendNow = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.colUserID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.tbpSendReminders = New DevExpress.XtraTab.XtraTabPage
        Me.tbpSMSStatus = New DevExpress.XtraTab.XtraTabPage
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.dteSentNav = New DevExpress.XtraScheduler.DateNavigator
        Me.rgrpDate = New DevExpress.XtraEditors.RadioGroup
        Me.chkShowMessageDetail = New DevExpress.XtraEditors.CheckEdit
        Me.btnCheckAllSMSResults = New DevExpress.XtraEditors.SimpleButton
        Me.ContactsGridControl = New DevExpress.XtraGrid.GridControl
        Me.gvSMSResults = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colContactID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colClientID1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddClients = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colContactTypeID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colContactDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colContactTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMessageDetail = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLetterID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSMSMsgID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSMSSessionID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCheckSMSResult = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnCheckSMSResult = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.btnCheckSMSResult_Reply2Email = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tbpSMSReplies = New DevExpress.XtraTab.XtraTabPage
        CType(Me.ddSMSResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.dteRemindersNav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvReminders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSendNow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tbpSendReminders.SuspendLayout()
        Me.tbpSMSStatus.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.dteSentNav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowMessageDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSMSResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCheckSMSResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCheckSMSResult_Reply2Email, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colAppointmentEmailReminder
        '
        Me.colAppointmentEmailReminder.AppearanceHeader.Options.UseTextOptions = True
        Me.colAppointmentEmailReminder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointmentEmailReminder.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colAppointmentEmailReminder.Caption = "Email Req."
        Me.colAppointmentEmailReminder.FieldName = "AppointmentEmailReminder"
        Me.colAppointmentEmailReminder.ImageIndex = 1
        Me.colAppointmentEmailReminder.Name = "colAppointmentEmailReminder"
        Me.colAppointmentEmailReminder.OptionsColumn.AllowEdit = False
        Me.colAppointmentEmailReminder.Visible = True
        Me.colAppointmentEmailReminder.VisibleIndex = 2
        Me.colAppointmentEmailReminder.Width = 84
        '
        'colAppointmentSMSReminder
        '
        Me.colAppointmentSMSReminder.AppearanceHeader.Options.UseTextOptions = True
        Me.colAppointmentSMSReminder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointmentSMSReminder.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colAppointmentSMSReminder.Caption = "SMS Req."
        Me.colAppointmentSMSReminder.FieldName = "AppointmentSMSReminder"
        Me.colAppointmentSMSReminder.ImageIndex = 0
        Me.colAppointmentSMSReminder.Name = "colAppointmentSMSReminder"
        Me.colAppointmentSMSReminder.OptionsColumn.AllowEdit = False
        Me.colAppointmentSMSReminder.Visible = True
        Me.colAppointmentSMSReminder.VisibleIndex = 4
        '
        'colSMSResult
        '
        Me.colSMSResult.Caption = "SMS Result"
        Me.colSMSResult.ColumnEdit = Me.ddSMSResult
        Me.colSMSResult.FieldName = "SMSResult"
        Me.colSMSResult.Name = "colSMSResult"
        Me.colSMSResult.OptionsColumn.AllowEdit = False
        Me.colSMSResult.Visible = True
        Me.colSMSResult.VisibleIndex = 2
        '
        'ddSMSResult
        '
        Me.ddSMSResult.AutoHeight = False
        Me.ddSMSResult.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddSMSResult.Name = "ddSMSResult"
        Me.ddSMSResult.NullText = ""
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.DockingOptions.FloatOnDblClick = False
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.Images = Me.ImageCollection1
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar"})
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.TransparentColor = System.Drawing.Color.Magenta
        '
        'BarManager1
        '
        Me.BarManager1.Controller = Me.BarAndDockingController1
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.barsubitmView, Me.barchkitmEmail, Me.barchkitmSMS, Me.barchkitmIncludeSent})
        Me.BarManager1.MaxItemId = 7
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(802, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 464)
        Me.barDockControlBottom.Size = New System.Drawing.Size(802, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 464)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(802, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 464)
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'barsubitmView
        '
        Me.barsubitmView.Caption = "View"
        Me.barsubitmView.Id = 2
        Me.barsubitmView.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barchkitmEmail), New DevExpress.XtraBars.LinkPersistInfo(Me.barchkitmSMS), New DevExpress.XtraBars.LinkPersistInfo(Me.barchkitmIncludeSent, True)})
        Me.barsubitmView.Name = "barsubitmView"
        '
        'barchkitmEmail
        '
        Me.barchkitmEmail.Caption = "Email Reminders"
        Me.barchkitmEmail.Checked = True
        Me.barchkitmEmail.Id = 3
        Me.barchkitmEmail.Name = "barchkitmEmail"
        '
        'barchkitmSMS
        '
        Me.barchkitmSMS.Caption = "SMS Reminders"
        Me.barchkitmSMS.Checked = True
        Me.barchkitmSMS.Id = 4
        Me.barchkitmSMS.Name = "barchkitmSMS"
        '
        'barchkitmIncludeSent
        '
        Me.barchkitmIncludeSent.Caption = "Include Sent Reminders"
        Me.barchkitmIncludeSent.Id = 5
        Me.barchkitmIncludeSent.Name = "barchkitmIncludeSent"
        '
        'btnSMSTemplate
        '
        Me.btnSMSTemplate.Location = New System.Drawing.Point(7, 336)
        Me.btnSMSTemplate.Name = "btnSMSTemplate"
        Me.btnSMSTemplate.Size = New System.Drawing.Size(176, 24)
        Me.btnSMSTemplate.StyleController = Me.LayoutControl1
        Me.btnSMSTemplate.TabIndex = 1
        Me.btnSMSTemplate.Text = "Edit SMS Template"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LayoutControl1.Appearance.Control.BackColor2 = System.Drawing.Color.Navy
        Me.LayoutControl1.Appearance.Control.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControl1.Appearance.Control.Options.UseBackColor = True
        Me.LayoutControl1.Controls.Add(Me.btnEmailTemplate)
        Me.LayoutControl1.Controls.Add(Me.btnSMSTemplate)
        Me.LayoutControl1.Controls.Add(Me.dteRemindersNav)
        Me.LayoutControl1.Controls.Add(Me.btnSendSMS)
        Me.LayoutControl1.Controls.Add(Me.btnSendEmails)
        Me.LayoutControl1.Controls.Add(Me.AppointmentsGridControl)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(796, 436)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnEmailTemplate
        '
        Me.btnEmailTemplate.Location = New System.Drawing.Point(7, 370)
        Me.btnEmailTemplate.Name = "btnEmailTemplate"
        Me.btnEmailTemplate.Size = New System.Drawing.Size(176, 24)
        Me.btnEmailTemplate.StyleController = Me.LayoutControl1
        Me.btnEmailTemplate.TabIndex = 1
        Me.btnEmailTemplate.Text = "Edit Email Template"
        '
        'dteRemindersNav
        '
        Me.dteRemindersNav.DateTime = New Date(CType(0, Long))
        Me.dteRemindersNav.HotDate = Nothing
        Me.dteRemindersNav.Location = New System.Drawing.Point(7, 7)
        Me.dteRemindersNav.Multiselect = False
        Me.dteRemindersNav.Name = "dteRemindersNav"
        Me.dteRemindersNav.Size = New System.Drawing.Size(176, 319)
        Me.dteRemindersNav.TabIndex = 0
        '
        'btnSendSMS
        '
        Me.btnSendSMS.ImageIndex = 0
        Me.btnSendSMS.ImageList = Me.ImageCollection1
        Me.btnSendSMS.Location = New System.Drawing.Point(614, 404)
        Me.btnSendSMS.Name = "btnSendSMS"
        Me.btnSendSMS.Size = New System.Drawing.Size(175, 24)
        Me.btnSendSMS.StyleController = Me.LayoutControl1
        Me.btnSendSMS.TabIndex = 7
        Me.btnSendSMS.Text = "Send All SMS"
        '
        'btnSendEmails
        '
        Me.btnSendEmails.ImageIndex = 1
        Me.btnSendEmails.ImageList = Me.ImageCollection1
        Me.btnSendEmails.Location = New System.Drawing.Point(431, 404)
        Me.btnSendEmails.Name = "btnSendEmails"
        Me.btnSendEmails.Size = New System.Drawing.Size(173, 24)
        Me.btnSendEmails.StyleController = Me.LayoutControl1
        Me.btnSendEmails.TabIndex = 6
        Me.btnSendEmails.Text = "Send All Emails"
        '
        'AppointmentsGridControl
        '
        Me.AppointmentsGridControl.Location = New System.Drawing.Point(193, 7)
        Me.AppointmentsGridControl.MainView = Me.gvReminders
        Me.AppointmentsGridControl.Name = "AppointmentsGridControl"
        Me.AppointmentsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnSendNow, Me.ddTime})
        Me.AppointmentsGridControl.Size = New System.Drawing.Size(596, 387)
        Me.AppointmentsGridControl.TabIndex = 4
        Me.AppointmentsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvReminders})
        '
        'gvReminders
        '
        Me.gvReminders.ColumnPanelRowHeight = 40
        Me.gvReminders.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAppointmentID, Me.colClientID, Me.colClientFirstLastName, Me.colAppointmentEmailReminder, Me.colAppointmentEmailReminderSent, Me.colAppointmentSMSReminder, Me.colAppointmentSMSReminderSent, Me.colAppointmentStartTime, Me.colPractitionerID, Me.colSendNow, Me.colUserID})
        Me.gvReminders.CustomizationFormBounds = New System.Drawing.Rectangle(812, 275, 208, 310)
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colAppointmentEmailReminder
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = True
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.colAppointmentSMSReminder
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition2.Value1 = True
        Me.gvReminders.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.gvReminders.GridControl = Me.AppointmentsGridControl
        Me.gvReminders.Images = Me.ImageCollection1
        Me.gvReminders.Name = "gvReminders"
        Me.gvReminders.OptionsView.ShowGroupPanel = False
        '
        'colAppointmentID
        '
        Me.colAppointmentID.Caption = "AppointmentGUID"
        Me.colAppointmentID.FieldName = "AppointmentGUID"
        Me.colAppointmentID.Name = "colAppointmentID"
        '
        'colClientID
        '
        Me.colClientID.Caption = "ClientGUID"
        Me.colClientID.FieldName = "ClientGUID"
        Me.colClientID.Name = "colClientID"
        '
        'colClientFirstLastName
        '
        Me.colClientFirstLastName.Caption = "Name"
        Me.colClientFirstLastName.FieldName = "ClientFirstLastName"
        Me.colClientFirstLastName.ImageIndex = 4
        Me.colClientFirstLastName.Name = "colClientFirstLastName"
        Me.colClientFirstLastName.OptionsColumn.AllowEdit = False
        Me.colClientFirstLastName.Visible = True
        Me.colClientFirstLastName.VisibleIndex = 0
        Me.colClientFirstLastName.Width = 104
        '
        'colAppointmentEmailReminderSent
        '
        Me.colAppointmentEmailReminderSent.AppearanceHeader.Options.UseTextOptions = True
        Me.colAppointmentEmailReminderSent.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointmentEmailReminderSent.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colAppointmentEmailReminderSent.Caption = "Email Sent"
        Me.colAppointmentEmailReminderSent.FieldName = "AppointmentEmailReminderSent"
        Me.colAppointmentEmailReminderSent.Name = "colAppointmentEmailReminderSent"
        Me.colAppointmentEmailReminderSent.OptionsColumn.AllowEdit = False
        Me.colAppointmentEmailReminderSent.Visible = True
        Me.colAppointmentEmailReminderSent.VisibleIndex = 3
        Me.colAppointmentEmailReminderSent.Width = 59
        '
        'colAppointmentSMSReminderSent
        '
        Me.colAppointmentSMSReminderSent.AppearanceHeader.Options.UseTextOptions = True
        Me.colAppointmentSMSReminderSent.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointmentSMSReminderSent.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colAppointmentSMSReminderSent.Caption = "SMS Sent"
        Me.colAppointmentSMSReminderSent.FieldName = "AppointmentSMSReminderSent"
        Me.colAppointmentSMSReminderSent.Name = "colAppointmentSMSReminderSent"
        Me.colAppointmentSMSReminderSent.OptionsColumn.AllowEdit = False
        Me.colAppointmentSMSReminderSent.Visible = True
        Me.colAppointmentSMSReminderSent.VisibleIndex = 5
        Me.colAppointmentSMSReminderSent.Width = 47
        '
        'colAppointmentStartTime
        '
        Me.colAppointmentStartTime.Caption = "Time"
        Me.colAppointmentStartTime.ColumnEdit = Me.ddTime
        Me.colAppointmentStartTime.FieldName = "AppointmentStartTime"
        Me.colAppointmentStartTime.Name = "colAppointmentStartTime"
        Me.colAppointmentStartTime.OptionsColumn.AllowEdit = False
        Me.colAppointmentStartTime.Visible = True
        Me.colAppointmentStartTime.VisibleIndex = 1
        Me.colAppointmentStartTime.Width = 85
        '
        'ddTime
        '
        Me.ddTime.AutoHeight = False
        Me.ddTime.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddTime.Name = "ddTime"
        '
        'colPractitionerID
        '
        Me.colPractitionerID.Caption = "Practitioner"
        Me.colPractitionerID.FieldName = "PractitionerName"
        Me.colPractitionerID.Name = "colPractitionerID"
        Me.colPractitionerID.OptionsColumn.AllowEdit = False
        Me.colPractitionerID.Visible = True
        Me.colPractitionerID.VisibleIndex = 6
        '
        'colSendNow
        '
        Me.colSendNow.AppearanceHeader.Options.UseTextOptions = True
        Me.colSendNow.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSendNow.Caption = "Send"
        Me.colSendNow.ColumnEdit = Me.btnSendNow
        Me.colSendNow.ImageIndex = 5
        Me.colSendNow.Name = "colSendNow"
        Me.colSendNow.Visible = True
        Me.colSendNow.VisibleIndex = 7
        Me.colSendNow.Width = 63
        '
        'btnSendNow
        '
        Me.btnSendNow.AutoHeight = False
        Me.btnSendNow.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnSendNow.Name = "btnSendNow"
        Me.btnSendNow.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colUserID
        '
        Me.colUserID.Caption = "UserID"
        Me.colUserID.FieldName = "UserID"
        Me.colUserID.Name = "colUserID"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.EmptySpaceItem1, Me.LayoutControlItem10, Me.LayoutControlItem9})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(796, 436)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.AppointmentsGridControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(186, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(606, 397)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnSendEmails
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(424, 397)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(183, 34)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnSendSMS
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(607, 397)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(185, 34)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.dteRemindersNav
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(186, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(186, 30)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(186, 329)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 397)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(424, 34)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnEmailTemplate
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 363)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(186, 34)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnSMSTemplate
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 329)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(186, 34)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tbpSendReminders
        Me.XtraTabControl1.Size = New System.Drawing.Size(802, 464)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpSendReminders, Me.tbpSMSStatus, Me.tbpSMSReplies})
        '
        'tbpSendReminders
        '
        Me.tbpSendReminders.Controls.Add(Me.LayoutControl1)
        Me.tbpSendReminders.Name = "tbpSendReminders"
        Me.tbpSendReminders.Size = New System.Drawing.Size(796, 436)
        Me.tbpSendReminders.Text = "Reminders"
        '
        'tbpSMSStatus
        '
        Me.tbpSMSStatus.AutoScroll = True
        Me.tbpSMSStatus.Controls.Add(Me.LayoutControl2)
        Me.tbpSMSStatus.Name = "tbpSMSStatus"
        Me.tbpSMSStatus.Size = New System.Drawing.Size(796, 436)
        Me.tbpSMSStatus.Text = "SMS Delivery Status"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.dteSentNav)
        Me.LayoutControl2.Controls.Add(Me.rgrpDate)
        Me.LayoutControl2.Controls.Add(Me.chkShowMessageDetail)
        Me.LayoutControl2.Controls.Add(Me.btnCheckAllSMSResults)
        Me.LayoutControl2.Controls.Add(Me.ContactsGridControl)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(796, 436)
        Me.LayoutControl2.TabIndex = 1
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'dteSentNav
        '
        Me.dteSentNav.DateTime = New Date(CType(0, Long))
        Me.dteSentNav.HotDate = Nothing
        Me.dteSentNav.Location = New System.Drawing.Point(12, 12)
        Me.dteSentNav.Name = "dteSentNav"
        Me.dteSentNav.Size = New System.Drawing.Size(180, 412)
        Me.dteSentNav.TabIndex = 6
        '
        'rgrpDate
        '
        Me.rgrpDate.EditValue = 0
        Me.rgrpDate.Location = New System.Drawing.Point(313, 12)
        Me.rgrpDate.MenuManager = Me.BarManager1
        Me.rgrpDate.Name = "rgrpDate"
        Me.rgrpDate.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Appointment Date"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "SMS Sent Date")})
        Me.rgrpDate.Size = New System.Drawing.Size(471, 36)
        Me.rgrpDate.StyleController = Me.LayoutControl2
        Me.rgrpDate.TabIndex = 5
        '
        'chkShowMessageDetail
        '
        Me.chkShowMessageDetail.EditValue = True
        Me.chkShowMessageDetail.Location = New System.Drawing.Point(196, 402)
        Me.chkShowMessageDetail.Name = "chkShowMessageDetail"
        Me.chkShowMessageDetail.Properties.Caption = "Show Message Detail"
        Me.chkShowMessageDetail.Size = New System.Drawing.Size(220, 19)
        Me.chkShowMessageDetail.StyleController = Me.LayoutControl2
        Me.chkShowMessageDetail.TabIndex = 4
        '
        'btnCheckAllSMSResults
        '
        Me.btnCheckAllSMSResults.Location = New System.Drawing.Point(531, 402)
        Me.btnCheckAllSMSResults.Name = "btnCheckAllSMSResults"
        Me.btnCheckAllSMSResults.Size = New System.Drawing.Size(253, 22)
        Me.btnCheckAllSMSResults.StyleController = Me.LayoutControl2
        Me.btnCheckAllSMSResults.TabIndex = 3
        Me.btnCheckAllSMSResults.Text = "Check All SMS Results"
        '
        'ContactsGridControl
        '
        Me.ContactsGridControl.Location = New System.Drawing.Point(196, 52)
        Me.ContactsGridControl.MainView = Me.gvSMSResults
        Me.ContactsGridControl.Name = "ContactsGridControl"
        Me.ContactsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddClients, Me.ddSMSResult, Me.btnCheckSMSResult, Me.btnCheckSMSResult_Reply2Email})
        Me.ContactsGridControl.Size = New System.Drawing.Size(588, 346)
        Me.ContactsGridControl.TabIndex = 0
        Me.ContactsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSMSResults})
        '
        'gvSMSResults
        '
        Me.gvSMSResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colContactID, Me.colClientID1, Me.colContactTypeID, Me.colContactDate, Me.colContactTime, Me.colMessageDetail, Me.colLetterID, Me.colSMSMsgID, Me.colSMSSessionID, Me.colSMSResult, Me.colCheckSMSResult})
        StyleFormatCondition3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        StyleFormatCondition3.Appearance.Options.UseBackColor = True
        StyleFormatCondition3.ApplyToRow = True
        StyleFormatCondition3.Column = Me.colSMSResult
        StyleFormatCondition3.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition3.Value1 = 3
        StyleFormatCondition4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition4.Appearance.Options.UseBackColor = True
        StyleFormatCondition4.ApplyToRow = True
        StyleFormatCondition4.Column = Me.colSMSResult
        StyleFormatCondition4.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition4.Value1 = 4
        StyleFormatCondition5.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        StyleFormatCondition5.Appearance.Options.UseBackColor = True
        StyleFormatCondition5.ApplyToRow = True
        StyleFormatCondition5.Column = Me.colSMSResult
        StyleFormatCondition5.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition5.Value1 = 7
        Me.gvSMSResults.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition3, StyleFormatCondition4, StyleFormatCondition5})
        Me.gvSMSResults.GridControl = Me.ContactsGridControl
        Me.gvSMSResults.Name = "gvSMSResults"
        Me.gvSMSResults.OptionsView.ShowGroupPanel = False
        Me.gvSMSResults.OptionsView.ShowPreview = True
        Me.gvSMSResults.PreviewFieldName = "MessageDetail"
        '
        'colContactID
        '
        Me.colContactID.Caption = "ContactID"
        Me.colContactID.FieldName = "ContactID"
        Me.colContactID.Name = "colContactID"
        '
        'colClientID1
        '
        Me.colClientID1.Caption = "Client"
        Me.colClientID1.ColumnEdit = Me.ddClients
        Me.colClientID1.FieldName = "ClientGUID"
        Me.colClientID1.Name = "colClientID1"
        Me.colClientID1.OptionsColumn.AllowEdit = False
        Me.colClientID1.Visible = True
        Me.colClientID1.VisibleIndex = 0
        '
        'ddClients
        '
        Me.ddClients.AutoHeight = False
        Me.ddClients.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClients.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "ClientGUID", 57, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "ClientFirstLastName", 101, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddClients.DisplayMember = "ClientFirstLastName"
        Me.ddClients.Name = "ddClients"
        Me.ddClients.ValueMember = "ClientGUID"
        '
        'colContactTypeID
        '
        Me.colContactTypeID.Caption = "ContactTypeID"
        Me.colContactTypeID.FieldName = "ContactTypeID"
        Me.colContactTypeID.Name = "colContactTypeID"
        '
        'colContactDate
        '
        Me.colContactDate.Caption = "ContactDate"
        Me.colContactDate.FieldName = "ContactDate"
        Me.colContactDate.Name = "colContactDate"
        '
        'colContactTime
        '
        Me.colContactTime.Caption = "Sent"
        Me.colContactTime.FieldName = "ContactTime"
        Me.colContactTime.Name = "colContactTime"
        Me.colContactTime.OptionsColumn.AllowEdit = False
        Me.colContactTime.Visible = True
        Me.colContactTime.VisibleIndex = 1
        '
        'colMessageDetail
        '
        Me.colMessageDetail.Caption = "Message"
        Me.colMessageDetail.FieldName = "MessageDetail"
        Me.colMessageDetail.Name = "colMessageDetail"
        Me.colMessageDetail.OptionsColumn.AllowEdit = False
        '
        'colLetterID
        '
        Me.colLetterID.Caption = "LetterID"
        Me.colLetterID.FieldName = "LetterID"
        Me.colLetterID.Name = "colLetterID"
        '
        'colSMSMsgID
        '
        Me.colSMSMsgID.Caption = "SMSMsgID"
        Me.colSMSMsgID.FieldName = "SMSMsgID"
        Me.colSMSMsgID.Name = "colSMSMsgID"
        '
        'colSMSSessionID
        '
        Me.colSMSSessionID.Caption = "SMSSessionID"
        Me.colSMSSessionID.FieldName = "SMSSessionID"
        Me.colSMSSessionID.Name = "colSMSSessionID"
        '
        'colCheckSMSResult
        '
        Me.colCheckSMSResult.Caption = "Check Result"
        Me.colCheckSMSResult.ColumnEdit = Me.btnCheckSMSResult
        Me.colCheckSMSResult.Name = "colCheckSMSResult"
        Me.colCheckSMSResult.Visible = True
        Me.colCheckSMSResult.VisibleIndex = 3
        '
        'btnCheckSMSResult
        '
        Me.btnCheckSMSResult.AutoHeight = False
        Me.btnCheckSMSResult.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnCheckSMSResult.Name = "btnCheckSMSResult"
        Me.btnCheckSMSResult.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnCheckSMSResult_Reply2Email
        '
        Me.btnCheckSMSResult_Reply2Email.AutoHeight = False
        ToolTipTitleItem1.Text = "Results not available"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "SMS Reminders sent using 'Reply to Email' do not generate the information requir" & _
    "ed to allow vellaLix to retrieve results." & ControlChars.CrLf
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "We recommend that you enable ""Delivery Receipts"" to your email address via your S" & _
    "MS Global Preferences page at https://www.smsglobal.com"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.btnCheckSMSResult_Reply2Email.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Not Available", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, SuperToolTip1, True)})
        Me.btnCheckSMSResult_Reply2Email.Name = "btnCheckSMSResult_Reply2Email"
        Me.btnCheckSMSResult_Reply2Email.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem11})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(796, 436)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ContactsGridControl
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(184, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(592, 350)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnCheckAllSMSResults
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(519, 390)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(257, 26)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(408, 390)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(111, 26)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkShowMessageDetail
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(184, 390)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(224, 26)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.rgrpDate
        Me.LayoutControlItem7.CustomizationFormText = "Get Results based on..."
        Me.LayoutControlItem7.Location = New System.Drawing.Point(184, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(592, 40)
        Me.LayoutControlItem7.Text = "Get Results based on..."
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(114, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.dteSentNav
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(184, 0)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(184, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(184, 416)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'tbpSMSReplies
        '
        Me.tbpSMSReplies.Name = "tbpSMSReplies"
        Me.tbpSMSReplies.Size = New System.Drawing.Size(796, 436)
        Me.tbpSMSReplies.Text = "SMS Replies"
        '
        'Reminders
        '
        Me.ClientSize = New System.Drawing.Size(802, 464)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Reminders"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminders"
        CType(Me.ddSMSResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.dteRemindersNav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvReminders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSendNow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tbpSendReminders.ResumeLayout(False)
        Me.tbpSMSStatus.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.dteSentNav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowMessageDetail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSMSResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCheckSMSResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCheckSMSResult_Reply2Email, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barsubitmView As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barchkitmEmail As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barchkitmSMS As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barchkitmIncludeSent As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents AppointmentsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvReminders As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAppointmentID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientFirstLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentEmailReminder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentEmailReminderSent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentSMSReminder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentSMSReminderSent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentStartTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPractitionerID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colSendNow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSendNow As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ddTime As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents btnSendSMS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSendEmails As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpSendReminders As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpSMSStatus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ContactsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSMSResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colContactID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddClients As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colContactTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMessageDetail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLetterID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSMSMsgID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSMSSessionID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSMSResult As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddSMSResult As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnCheckAllSMSResults As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colCheckSMSResult As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnCheckSMSResult As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkShowMessageDetail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnSMSTemplate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEmailTemplate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dteRemindersNav As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents rgrpDate As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colUserID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tbpSMSReplies As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dteSentNav As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnCheckSMSResult_Reply2Email As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
