Partial Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CalendarDetailsPrintStyle1 As DevExpress.XtraScheduler.Printing.CalendarDetailsPrintStyle
        Dim DailyPrintStyle1 As DevExpress.XtraScheduler.Printing.DailyPrintStyle = New DevExpress.XtraScheduler.Printing.DailyPrintStyle
        Dim MemoPrintStyle1 As DevExpress.XtraScheduler.Printing.MemoPrintStyle
        Dim MonthlyPrintStyle1 As DevExpress.XtraScheduler.Printing.MonthlyPrintStyle
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip
        Dim TimeRuler1 As DevExpress.XtraScheduler.TimeRuler
        Dim TimeRuler2 As DevExpress.XtraScheduler.TimeRuler
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem
        Dim TriFoldPrintStyle1 As DevExpress.XtraScheduler.Printing.TriFoldPrintStyle
        Dim WeeklyPrintStyle1 As DevExpress.XtraScheduler.Printing.WeeklyPrintStyle = New DevExpress.XtraScheduler.Printing.WeeklyPrintStyle
        MonthlyPrintStyle1 = New DevExpress.XtraScheduler.Printing.MonthlyPrintStyle
        TriFoldPrintStyle1 = New DevExpress.XtraScheduler.Printing.TriFoldPrintStyle
        CalendarDetailsPrintStyle1 = New DevExpress.XtraScheduler.Printing.CalendarDetailsPrintStyle
        MemoPrintStyle1 = New DevExpress.XtraScheduler.Printing.MemoPrintStyle
        TimeRuler1 = New DevExpress.XtraScheduler.TimeRuler
        TimeRuler2 = New DevExpress.XtraScheduler.TimeRuler
        SuperToolTip1 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem1 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem
        resources = New System.ComponentModel.ComponentResourceManager(GetType(AppointmentBookView))
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem2 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem3 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem
        SuperToolTip4 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem4 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem
        SerializableAppearanceObject1 = New DevExpress.Utils.SerializableAppearanceObject
        SuperToolTip5 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem5 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem5 = New DevExpress.Utils.ToolTipItem
        SerializableAppearanceObject4 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject5 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject6 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject7 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject8 = New DevExpress.Utils.SerializableAppearanceObject
        SuperToolTip6 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem6 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem6 = New DevExpress.Utils.ToolTipItem
        SuperToolTip7 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem7 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem7 = New DevExpress.Utils.ToolTipItem
        StyleFormatCondition1 = New DevExpress.XtraGrid.StyleFormatCondition
        StyleFormatCondition2 = New DevExpress.XtraGrid.StyleFormatCondition
        StyleFormatCondition3 = New DevExpress.XtraGrid.StyleFormatCondition
        SerializableAppearanceObject9 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject10 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject11 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject2 = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject3 = New DevExpress.Utils.SerializableAppearanceObject
        SuperToolTip8 = New DevExpress.Utils.SuperToolTip
        ToolTipTitleItem8 = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem8 = New DevExpress.Utils.ToolTipItem
        ToolTipTitleItem9 = New DevExpress.Utils.ToolTipTitleItem
        Me.colUserAcknowledged = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsPublic = New DevExpress.XtraGrid.Columns.GridColumn
        Me.SchedulerStorage1 = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.AppointmentsDataSetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VwAvailableCalendarsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.schAppointments = New DevExpress.XtraScheduler.SchedulerControl
        Me.RibbonControl2 = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.barbtnitmFreeTime = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmShowCancelled = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmiCalExport = New DevExpress.XtraBars.BarButtonItem
        Me.OpenScheduleItem1 = New DevExpress.XtraScheduler.UI.OpenScheduleItem
        Me.SaveScheduleItem1 = New DevExpress.XtraScheduler.UI.SaveScheduleItem
        Me.PrintItem1 = New DevExpress.XtraScheduler.UI.PrintItem
        Me.NewAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewAppointmentItem
        Me.NewRecurringAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem
        Me.NavigateViewBackwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewBackwardItem
        Me.NavigateViewForwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewForwardItem
        Me.GotoTodayItem1 = New DevExpress.XtraScheduler.UI.GotoTodayItem
        Me.ViewZoomInItem1 = New DevExpress.XtraScheduler.UI.ViewZoomInItem
        Me.ViewZoomOutItem1 = New DevExpress.XtraScheduler.UI.ViewZoomOutItem
        Me.SwitchToDayViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToDayViewItem
        Me.SwitchToWorkWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem
        Me.SwitchToWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWeekViewItem
        Me.SwitchToMonthViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToMonthViewItem
        Me.GroupByDateItem1 = New DevExpress.XtraScheduler.UI.GroupByDateItem
        Me.GroupByResourceItem1 = New DevExpress.XtraScheduler.UI.GroupByResourceItem
        Me.SwitchTimeScalesItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesItem
        Me.ChangeScaleWidthItem1 = New DevExpress.XtraScheduler.UI.ChangeScaleWidthItem
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.SwitchTimeScalesCaptionItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem
        Me.SwitchShowWorkTimeOnlyItem1 = New DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem
        Me.EditAppointmentQueryItem1 = New DevExpress.XtraScheduler.UI.EditAppointmentQueryItem
        Me.EditOccurrenceUICommandItem1 = New DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem
        Me.EditSeriesUICommandItem1 = New DevExpress.XtraScheduler.UI.EditSeriesUICommandItem
        Me.DeleteAppointmentsItem1 = New DevExpress.XtraScheduler.UI.DeleteAppointmentsItem
        Me.DeleteOccurrenceItem1 = New DevExpress.XtraScheduler.UI.DeleteOccurrenceItem
        Me.DeleteSeriesItem1 = New DevExpress.XtraScheduler.UI.DeleteSeriesItem
        Me.SplitAppointmentItem1 = New DevExpress.XtraScheduler.UI.SplitAppointmentItem
        Me.ChangeAppointmentStatusItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem
        Me.ChangeAppointmentLabelItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem
        Me.ToggleRecurrenceItem1 = New DevExpress.XtraScheduler.UI.ToggleRecurrenceItem
        Me.ChangeAppointmentReminderItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentReminderItem
        Me.RepositoryItemDuration1 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration
        Me.barbtnitmPageSetup = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmPrintPreview = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.grpAppointments = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.barbtnitmPractitionerAvailability = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmOutlookExport = New DevExpress.XtraBars.BarButtonItem
        Me.ArrangeRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ArrangeRibbonPageGroup
        Me.NavigatorRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup
        Me.grpRefresh = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.barbtnitmSyncAppts = New DevExpress.XtraBars.BarLargeButtonItem
        Me.PrintRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.PrintRibbonPageGroup
        Me.GroupByRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup
        Me.TimeScaleRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
        Me.LayoutRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.barchkPractitioner = New DevExpress.XtraBars.BarCheckItem
        Me.barchkDate = New DevExpress.XtraBars.BarCheckItem
        Me.barchkLimitedHours = New DevExpress.XtraBars.BarCheckItem
        Me.barchkAllHours = New DevExpress.XtraBars.BarCheckItem
        Me.grdWaitList = New DevExpress.XtraGrid.GridControl
        Me.xpCollWaitingList = New DevExpress.Xpo.XPCollection(Me.components)
        Me.gvWaitList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colDayOfWeek = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddDayOfWeek = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Me.colTimeOfDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddTimeOfDay = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Me.colDateAdded = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colWaitingListNotes = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddWaitingListNotes = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.colLocationIDs = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddLocations = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Me.colPractitionerIDs = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddPractitioners = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Me.colPractitionerID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddPractitionerID = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colCreateAppointment = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddCreateAppointment = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.colRemoveClient = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnRemoveClient = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.colPhone = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddPhone = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ddCreateAppointmentDisabled = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.btnRemoveClientDisabled = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.ddPhoneDisabled = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.mnuExit = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmWorkHours = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmGetAppointmentView = New DevExpress.XtraBars.BarButtonItem
        Me.ResourcesCheckedListBoxControl1 = New DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl
        Me.chkShowAvailableOnly = New DevExpress.XtraEditors.CheckEdit
        Me.grdNotepad = New DevExpress.XtraGrid.GridControl
        Me.NotesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvNotepad = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colNoteGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colUserID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNoteText = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddNoteDetails = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.colNoteCreated = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNoteDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSendAsPopup = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colUserAcknowledgedTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddNotes = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.btnNewNote = New DevExpress.XtraEditors.SimpleButton
        Me.AvailableHoursSchedulerStorage = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer
        Me.dockPanelNotes = New DevExpress.XtraBars.Docking.DockPanel
        Me.dockPanelNotes_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.dockPanelWaitingList = New DevExpress.XtraBars.Docking.DockPanel
        Me.dockPanelWaitingList_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.chkShowFilterRow = New DevExpress.XtraEditors.CheckEdit
        Me.btnPrintWaitingList = New DevExpress.XtraEditors.SimpleButton
        Me.dockPanelQuickView = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.grdAppointmentsQuickview = New DevExpress.XtraGrid.GridControl
        Me.gvAppointmentsQuickview = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colAppointmentStartTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddStartTime = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.colClientFirstLastName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddClientNameLink = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.colClientID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.dockPanelTasks = New DevExpress.XtraBars.Docking.DockPanel
        Me.ControlContainer2 = New DevExpress.XtraBars.Docking.ControlContainer
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.grdClientTasks = New DevExpress.XtraGrid.GridControl
        Me.PersistentRepository1 = New DevExpress.XtraEditors.Repository.PersistentRepository(Me.components)
        Me.repobtnDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.repobtnOpen = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.repoLUClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.repoLUUser = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.repoCCBEUsers = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Me.repoDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.gvClientTasks = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colTaskGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDateDue = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colClient = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTaskEdit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTaskDelete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colUserIDs = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMessage = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdMyTasks = New DevExpress.XtraGrid.GridControl
        Me.gvMyTasks = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colMyTaskGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMyDateDue = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMyClient = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMyEdit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMyDelete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMyUsers = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMyMessage = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnTaskNew = New DevExpress.XtraEditors.SimpleButton
        Me.dockPanelPractitioners = New DevExpress.XtraBars.Docking.DockPanel
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer
        Me.dockPanelIncomingMessages = New DevExpress.XtraBars.Docking.DockPanel
        Me.ControlContainer3 = New DevExpress.XtraBars.Docking.ControlContainer
        Me.grdIncomingSMS = New DevExpress.XtraGrid.GridControl
        Me.mnuIncomingSMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarkAsCompletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.gvIncomingSMS = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colTaskGUIDS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMessageS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemRichTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit
        Me.colProcessed = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnCompleted = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.colDateCreated = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.schLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.schedulerLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.PracBtnGrp = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.SchedulerBarController1 = New DevExpress.XtraScheduler.UI.SchedulerBarController
        Me.ImagesRedNumeric = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentsDataSetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VwAvailableCalendarsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schAppointments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdWaitList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xpCollWaitingList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvWaitList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddDayOfWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddTimeOfDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddWaitingListNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLocations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPractitioners, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPractitionerID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddCreateAppointment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRemoveClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddCreateAppointmentDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRemoveClientDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPhoneDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResourcesCheckedListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowAvailableOnly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdNotepad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NotesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvNotepad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddNoteDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AvailableHoursSchedulerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerRight.SuspendLayout()
        Me.dockPanelNotes.SuspendLayout()
        Me.dockPanelNotes_Container.SuspendLayout()
        Me.dockPanelWaitingList.SuspendLayout()
        Me.dockPanelWaitingList_Container.SuspendLayout()
        CType(Me.chkShowFilterRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dockPanelQuickView.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grdAppointmentsQuickview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAppointmentsQuickview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddStartTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClientNameLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dockPanelTasks.SuspendLayout()
        Me.ControlContainer2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grdClientTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repobtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repobtnOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoLUClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoLUUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoCCBEUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoDate.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvClientTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMyTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMyTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dockPanelPractitioners.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        Me.dockPanelIncomingMessages.SuspendLayout()
        Me.ControlContainer3.SuspendLayout()
        CType(Me.grdIncomingSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuIncomingSMS.SuspendLayout()
        CType(Me.gvIncomingSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCompleted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.schLayoutControl.SuspendLayout()
        CType(Me.schedulerLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PracBtnGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagesRedNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colUserAcknowledged
        '
        Me.colUserAcknowledged.FieldName = "UserAcknowledged"
        Me.colUserAcknowledged.Name = "colUserAcknowledged"
        '
        'colIsPublic
        '
        Me.colIsPublic.Caption = "Public"
        Me.colIsPublic.FieldName = "IsPublic"
        Me.colIsPublic.Name = "colIsPublic"
        Me.colIsPublic.Width = 50
        '
        'SchedulerStorage1
        '
        Me.SchedulerStorage1.Appointments.DataSource = Me.AppointmentsDataSetBindingSource
        Me.SchedulerStorage1.Appointments.Labels.Add(New DevExpress.XtraScheduler.AppointmentLabel(System.Drawing.SystemColors.Window, "None", "&None"))
        Me.SchedulerStorage1.Appointments.Labels.Add(New DevExpress.XtraScheduler.AppointmentLabel(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), "Chatswood"))
        Me.SchedulerStorage1.Appointments.Labels.Add(New DevExpress.XtraScheduler.AppointmentLabel(System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(255, Byte), Integer)), "Hornsby"))
        Me.SchedulerStorage1.Appointments.Mappings.AllDay = "AllDay"
        Me.SchedulerStorage1.Appointments.Mappings.End = "AppointmentEndTime"
        Me.SchedulerStorage1.Appointments.Mappings.Label = "LabelID"
        Me.SchedulerStorage1.Appointments.Mappings.Location = "ItemDescription"
        Me.SchedulerStorage1.Appointments.Mappings.RecurrenceInfo = "RecurrenceInfo"
        Me.SchedulerStorage1.Appointments.Mappings.ReminderInfo = "ReminderInfo"
        Me.SchedulerStorage1.Appointments.Mappings.ResourceId = "PractitionerID"
        Me.SchedulerStorage1.Appointments.Mappings.Start = "AppointmentStartTime"
        Me.SchedulerStorage1.Appointments.Mappings.Status = "StatusID"
        Me.SchedulerStorage1.Appointments.Mappings.Subject = "ClientFirstLastName"
        Me.SchedulerStorage1.Appointments.Mappings.Type = "TypeID"
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.Free, "Free", "&Free"))
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.Tentative, System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(226, Byte), Integer)), "Tentative", "&Tentative"))
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.Busy, System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(226, Byte), Integer)), "Busy", "&Busy"))
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.OutOfOffice, System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(83, Byte), Integer)), "Out Of Office", "&Out Of Office"))
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.Custom, System.Drawing.Color.Red, "Not Paid", "&Not Paid"))
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.Custom, System.Drawing.Color.Chartreuse, "Pre Paid", "&Pre Paid"))
        Me.SchedulerStorage1.Appointments.Statuses.Add(New DevExpress.XtraScheduler.AppointmentStatus(DevExpress.XtraScheduler.AppointmentStatusType.Custom, System.Drawing.Color.Yellow, "Confirmed", "&Confirmed"))
        Me.SchedulerStorage1.RemindersCheckInterval = 10000
        Me.SchedulerStorage1.Resources.DataSource = Me.VwAvailableCalendarsBindingSource
        Me.SchedulerStorage1.Resources.Mappings.Caption = "CalendarPractitionerFullName"
        Me.SchedulerStorage1.Resources.Mappings.Id = "CalendarVisibilityPractitionerID"
        '
        'AppointmentsDataSetBindingSource
        '
        Me.AppointmentsDataSetBindingSource.DataMember = "Appointments"
        Me.AppointmentsDataSetBindingSource.DataSource = GetType(vellaLix.MPBF.AppointmentsDataSet)
        '
        'schAppointments
        '
        Me.schAppointments.GroupType = DevExpress.XtraScheduler.SchedulerGroupType.Resource
        Me.schAppointments.Location = New System.Drawing.Point(3, 3)
        Me.schAppointments.LookAndFeel.SkinName = "Lilian"
        Me.schAppointments.MenuManager = Me.RibbonControl2
        Me.schAppointments.Name = "schAppointments"
        Me.schAppointments.OptionsBehavior.SelectOnRightClick = True
        Me.schAppointments.OptionsCustomization.AllowAppointmentCreate = DevExpress.XtraScheduler.UsedAppointmentType.All
        Me.schAppointments.OptionsCustomization.AllowAppointmentDelete = DevExpress.XtraScheduler.UsedAppointmentType.All
        Me.schAppointments.OptionsCustomization.AllowAppointmentDrag = DevExpress.XtraScheduler.UsedAppointmentType.All
        Me.schAppointments.OptionsCustomization.AllowAppointmentDragBetweenResources = DevExpress.XtraScheduler.UsedAppointmentType.All
        Me.schAppointments.OptionsCustomization.AllowAppointmentEdit = DevExpress.XtraScheduler.UsedAppointmentType.All
        Me.schAppointments.OptionsCustomization.AllowAppointmentMultiSelect = False
        Me.schAppointments.OptionsCustomization.AllowAppointmentResize = DevExpress.XtraScheduler.UsedAppointmentType.All
        Me.schAppointments.OptionsCustomization.AllowInplaceEditor = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schAppointments.OptionsPrint.PrintStyle = DevExpress.XtraScheduler.Printing.SchedulerPrintStyleKind.TriFold
        DailyPrintStyle1.AppointmentFont = New System.Drawing.Font("Times New Roman", 12.0!)
        DailyPrintStyle1.CalendarHeaderVisible = False
        DailyPrintStyle1.HeadingsFont = New System.Drawing.Font("Times New Roman", 14.0!)
        DailyPrintStyle1.PrintTime.End = System.TimeSpan.Parse("18:00:00")
        DailyPrintStyle1.PrintTime.Start = System.TimeSpan.Parse("08:00:00")
        DailyPrintStyle1.UseActiveViewTimeScale = True
        WeeklyPrintStyle1.AppointmentFont = New System.Drawing.Font("Times New Roman", 12.0!)
        WeeklyPrintStyle1.HeadingsFont = New System.Drawing.Font("Times New Roman", 14.0!)
        MonthlyPrintStyle1.AppointmentFont = New System.Drawing.Font("Times New Roman", 12.0!)
        MonthlyPrintStyle1.HeadingsFont = New System.Drawing.Font("Times New Roman", 14.0!)
        TriFoldPrintStyle1.AppointmentFont = New System.Drawing.Font("Times New Roman", 12.0!)
        TriFoldPrintStyle1.HeadingsFont = New System.Drawing.Font("Times New Roman", 14.0!)
        CalendarDetailsPrintStyle1.AppointmentFont = New System.Drawing.Font("Times New Roman", 12.0!)
        CalendarDetailsPrintStyle1.HeadingsFont = New System.Drawing.Font("Times New Roman", 14.0!)
        MemoPrintStyle1.AppointmentFont = New System.Drawing.Font("Times New Roman", 12.0!)
        MemoPrintStyle1.HeadingsFont = New System.Drawing.Font("Times New Roman", 14.0!)
        Me.schAppointments.PrintStyles.Add(DailyPrintStyle1)
        Me.schAppointments.PrintStyles.Add(WeeklyPrintStyle1)
        Me.schAppointments.PrintStyles.Add(MonthlyPrintStyle1)
        Me.schAppointments.PrintStyles.Add(TriFoldPrintStyle1)
        Me.schAppointments.PrintStyles.Add(CalendarDetailsPrintStyle1)
        Me.schAppointments.PrintStyles.Add(MemoPrintStyle1)
        Me.schAppointments.Size = New System.Drawing.Size(792, 465)
        Me.schAppointments.Start = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.schAppointments.Storage = Me.SchedulerStorage1
        Me.schAppointments.TabIndex = 0
        Me.schAppointments.Text = "SchedulerControl1"
        Me.schAppointments.ToolTipController = Me.ToolTipController1
        Me.schAppointments.Views.DayView.NavigationButtonVisibility = DevExpress.XtraScheduler.NavigationButtonVisibility.Never
        Me.schAppointments.Views.DayView.TimeRulers.Add(TimeRuler1)
        Me.schAppointments.Views.DayView.TimeScale = System.TimeSpan.Parse("00:15:00")
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("01:00:00"), "60 Minutes", "6&0 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:50:00"), "50 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:45:00"), "45 Minutes", "&45 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:30:00"), "30 Minutes", "&30 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:25:00"), "25 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:20:00"), "20 Minutes", "&20 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:15:00"), "15 Minutes", "&15 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:10:00"), "10 Minutes", "10 &Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:06:00"), "6 Minutes", "&6 Minutes"))
        Me.schAppointments.Views.DayView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:05:00"), "5 Minutes", "&5 Minutes"))
        Me.schAppointments.Views.DayView.WorkTime.End = System.TimeSpan.Parse("19:00:00")
        Me.schAppointments.Views.DayView.WorkTime.Start = System.TimeSpan.Parse("08:00:00")
        Me.schAppointments.Views.MonthView.NavigationButtonVisibility = DevExpress.XtraScheduler.NavigationButtonVisibility.Never
        Me.schAppointments.Views.MonthView.WeekCount = 4
        Me.schAppointments.Views.WeekView.NavigationButtonVisibility = DevExpress.XtraScheduler.NavigationButtonVisibility.Never
        Me.schAppointments.Views.WorkWeekView.NavigationButtonVisibility = DevExpress.XtraScheduler.NavigationButtonVisibility.Never
        Me.schAppointments.Views.WorkWeekView.TimeRulers.Add(TimeRuler2)
        Me.schAppointments.Views.WorkWeekView.TimeScale = System.TimeSpan.Parse("00:15:00")
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("01:00:00"), "60 Minutes", "6&0 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:50:00"), "50 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:45:00"), "45 Minutes", "&45 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:30:00"), "30 Minutes", "&30 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:25:00"), "25 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:20:00"), "20 Minutes", "&20 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:15:00"), "15 Minutes", "&15 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:10:00"), "10 Minutes", "10 &Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:06:00"), "6 Minutes", "&6 Minutes"))
        Me.schAppointments.Views.WorkWeekView.TimeSlots.Add(New DevExpress.XtraScheduler.TimeSlot(System.TimeSpan.Parse("00:05:00"), "5 Minutes", "&5 Minutes"))
        '
        'RibbonControl2
        '
        Me.RibbonControl2.ApplicationButtonText = Nothing
        Me.RibbonControl2.ExpandCollapseItem.Id = 0
        Me.RibbonControl2.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl2.ExpandCollapseItem, Me.barbtnitmFreeTime, Me.barbtnitmShowCancelled, Me.barbtnitmiCalExport, Me.OpenScheduleItem1, Me.SaveScheduleItem1, Me.PrintItem1, Me.NewAppointmentItem1, Me.NewRecurringAppointmentItem1, Me.NavigateViewBackwardItem1, Me.NavigateViewForwardItem1, Me.GotoTodayItem1, Me.ViewZoomInItem1, Me.ViewZoomOutItem1, Me.SwitchToDayViewItem1, Me.SwitchToWorkWeekViewItem1, Me.SwitchToWeekViewItem1, Me.SwitchToMonthViewItem1, Me.GroupByDateItem1, Me.GroupByResourceItem1, Me.SwitchTimeScalesItem1, Me.ChangeScaleWidthItem1, Me.SwitchTimeScalesCaptionItem1, Me.SwitchShowWorkTimeOnlyItem1, Me.EditAppointmentQueryItem1, Me.EditOccurrenceUICommandItem1, Me.EditSeriesUICommandItem1, Me.DeleteAppointmentsItem1, Me.DeleteOccurrenceItem1, Me.DeleteSeriesItem1, Me.SplitAppointmentItem1, Me.ChangeAppointmentStatusItem1, Me.ChangeAppointmentLabelItem1, Me.ToggleRecurrenceItem1, Me.ChangeAppointmentReminderItem1, Me.barbtnitmPageSetup, Me.barbtnitmPrintPreview})
        Me.RibbonControl2.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl2.MaxItemId = 62
        Me.RibbonControl2.Name = "RibbonControl2"
        Me.RibbonControl2.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage2})
        Me.RibbonControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1, Me.RepositoryItemDuration1})
        Me.RibbonControl2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.RibbonControl2.Size = New System.Drawing.Size(1020, 148)
        Me.RibbonControl2.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above
        '
        'barbtnitmFreeTime
        '
        Me.barbtnitmFreeTime.Caption = "Find Free Time"
        Me.barbtnitmFreeTime.Glyph = My.Resources.Resources.calendar_search_16
        Me.barbtnitmFreeTime.Id = 13
        Me.barbtnitmFreeTime.LargeGlyph = My.Resources.Resources.calendar_search_32
        Me.barbtnitmFreeTime.Name = "barbtnitmFreeTime"
        Me.barbtnitmFreeTime.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'barbtnitmShowCancelled
        '
        Me.barbtnitmShowCancelled.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.barbtnitmShowCancelled.Caption = "Show Cancelled"
        Me.barbtnitmShowCancelled.Down = True
        Me.barbtnitmShowCancelled.Glyph = My.Resources.Resources.cancel_16
        Me.barbtnitmShowCancelled.Id = 14
        Me.barbtnitmShowCancelled.Name = "barbtnitmShowCancelled"
        Me.barbtnitmShowCancelled.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'barbtnitmiCalExport
        '
        Me.barbtnitmiCalExport.Caption = "Export to iCal/Google"
        Me.barbtnitmiCalExport.Glyph = My.Resources.Resources.google
        Me.barbtnitmiCalExport.Id = 15
        Me.barbtnitmiCalExport.Name = "barbtnitmiCalExport"
        ToolTipTitleItem1.Appearance.Image = My.Resources.Resources.google
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = My.Resources.Resources.google
        ToolTipTitleItem1.Text = "Export to iCal file or Google Calendar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = resources.GetString("ToolTipItem1.Text")
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnitmiCalExport.SuperTip = SuperToolTip1
        '
        'OpenScheduleItem1
        '
        Me.OpenScheduleItem1.Id = 16
        Me.OpenScheduleItem1.Name = "OpenScheduleItem1"
        '
        'SaveScheduleItem1
        '
        Me.SaveScheduleItem1.Id = 17
        Me.SaveScheduleItem1.Name = "SaveScheduleItem1"
        '
        'PrintItem1
        '
        Me.PrintItem1.Id = 19
        Me.PrintItem1.Name = "PrintItem1"
        '
        'NewAppointmentItem1
        '
        Me.NewAppointmentItem1.Id = 21
        Me.NewAppointmentItem1.Name = "NewAppointmentItem1"
        '
        'NewRecurringAppointmentItem1
        '
        Me.NewRecurringAppointmentItem1.Id = 22
        Me.NewRecurringAppointmentItem1.Name = "NewRecurringAppointmentItem1"
        '
        'NavigateViewBackwardItem1
        '
        Me.NavigateViewBackwardItem1.Id = 23
        Me.NavigateViewBackwardItem1.Name = "NavigateViewBackwardItem1"
        '
        'NavigateViewForwardItem1
        '
        Me.NavigateViewForwardItem1.Id = 24
        Me.NavigateViewForwardItem1.Name = "NavigateViewForwardItem1"
        '
        'GotoTodayItem1
        '
        Me.GotoTodayItem1.Id = 25
        Me.GotoTodayItem1.Name = "GotoTodayItem1"
        '
        'ViewZoomInItem1
        '
        Me.ViewZoomInItem1.Id = 26
        Me.ViewZoomInItem1.Name = "ViewZoomInItem1"
        Me.ViewZoomInItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ViewZoomOutItem1
        '
        Me.ViewZoomOutItem1.Id = 27
        Me.ViewZoomOutItem1.Name = "ViewZoomOutItem1"
        Me.ViewZoomOutItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'SwitchToDayViewItem1
        '
        Me.SwitchToDayViewItem1.Id = 28
        Me.SwitchToDayViewItem1.Name = "SwitchToDayViewItem1"
        '
        'SwitchToWorkWeekViewItem1
        '
        Me.SwitchToWorkWeekViewItem1.Id = 29
        Me.SwitchToWorkWeekViewItem1.Name = "SwitchToWorkWeekViewItem1"
        '
        'SwitchToWeekViewItem1
        '
        Me.SwitchToWeekViewItem1.Id = 30
        Me.SwitchToWeekViewItem1.Name = "SwitchToWeekViewItem1"
        '
        'SwitchToMonthViewItem1
        '
        Me.SwitchToMonthViewItem1.Id = 31
        Me.SwitchToMonthViewItem1.Name = "SwitchToMonthViewItem1"
        '
        'GroupByDateItem1
        '
        Me.GroupByDateItem1.Id = 35
        Me.GroupByDateItem1.Name = "GroupByDateItem1"
        '
        'GroupByResourceItem1
        '
        Me.GroupByResourceItem1.Id = 36
        Me.GroupByResourceItem1.Name = "GroupByResourceItem1"
        '
        'SwitchTimeScalesItem1
        '
        Me.SwitchTimeScalesItem1.Id = 37
        Me.SwitchTimeScalesItem1.Name = "SwitchTimeScalesItem1"
        '
        'ChangeScaleWidthItem1
        '
        Me.ChangeScaleWidthItem1.Edit = Me.RepositoryItemSpinEdit1
        Me.ChangeScaleWidthItem1.Id = 38
        Me.ChangeScaleWidthItem1.Name = "ChangeScaleWidthItem1"
        Me.ChangeScaleWidthItem1.UseCommandCaption = True
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit1.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'SwitchTimeScalesCaptionItem1
        '
        Me.SwitchTimeScalesCaptionItem1.Id = 39
        Me.SwitchTimeScalesCaptionItem1.Name = "SwitchTimeScalesCaptionItem1"
        '
        'SwitchShowWorkTimeOnlyItem1
        '
        Me.SwitchShowWorkTimeOnlyItem1.Id = 41
        Me.SwitchShowWorkTimeOnlyItem1.Name = "SwitchShowWorkTimeOnlyItem1"
        '
        'EditAppointmentQueryItem1
        '
        Me.EditAppointmentQueryItem1.Id = 44
        Me.EditAppointmentQueryItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.EditOccurrenceUICommandItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.EditSeriesUICommandItem1)})
        Me.EditAppointmentQueryItem1.Name = "EditAppointmentQueryItem1"
        Me.EditAppointmentQueryItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'EditOccurrenceUICommandItem1
        '
        Me.EditOccurrenceUICommandItem1.Id = 45
        Me.EditOccurrenceUICommandItem1.Name = "EditOccurrenceUICommandItem1"
        '
        'EditSeriesUICommandItem1
        '
        Me.EditSeriesUICommandItem1.Id = 46
        Me.EditSeriesUICommandItem1.Name = "EditSeriesUICommandItem1"
        '
        'DeleteAppointmentsItem1
        '
        Me.DeleteAppointmentsItem1.Id = 47
        Me.DeleteAppointmentsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteOccurrenceItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteSeriesItem1)})
        Me.DeleteAppointmentsItem1.Name = "DeleteAppointmentsItem1"
        Me.DeleteAppointmentsItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'DeleteOccurrenceItem1
        '
        Me.DeleteOccurrenceItem1.Id = 48
        Me.DeleteOccurrenceItem1.Name = "DeleteOccurrenceItem1"
        '
        'DeleteSeriesItem1
        '
        Me.DeleteSeriesItem1.Id = 49
        Me.DeleteSeriesItem1.Name = "DeleteSeriesItem1"
        '
        'SplitAppointmentItem1
        '
        Me.SplitAppointmentItem1.Id = 50
        Me.SplitAppointmentItem1.Name = "SplitAppointmentItem1"
        '
        'ChangeAppointmentStatusItem1
        '
        Me.ChangeAppointmentStatusItem1.Id = 51
        Me.ChangeAppointmentStatusItem1.Name = "ChangeAppointmentStatusItem1"
        '
        'ChangeAppointmentLabelItem1
        '
        Me.ChangeAppointmentLabelItem1.Id = 52
        Me.ChangeAppointmentLabelItem1.Name = "ChangeAppointmentLabelItem1"
        '
        'ToggleRecurrenceItem1
        '
        Me.ToggleRecurrenceItem1.Id = 53
        Me.ToggleRecurrenceItem1.Name = "ToggleRecurrenceItem1"
        '
        'ChangeAppointmentReminderItem1
        '
        Me.ChangeAppointmentReminderItem1.Edit = Me.RepositoryItemDuration1
        Me.ChangeAppointmentReminderItem1.Id = 54
        Me.ChangeAppointmentReminderItem1.Name = "ChangeAppointmentReminderItem1"
        '
        'RepositoryItemDuration1
        '
        Me.RepositoryItemDuration1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemDuration1.AutoHeight = False
        Me.RepositoryItemDuration1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDuration1.Name = "RepositoryItemDuration1"
        Me.RepositoryItemDuration1.NullValuePromptShowForEmptyValue = True
        Me.RepositoryItemDuration1.ShowEmptyItem = True
        Me.RepositoryItemDuration1.ValidateOnEnterKey = True
        '
        'barbtnitmPageSetup
        '
        Me.barbtnitmPageSetup.Caption = "Page &Setup"
        Me.barbtnitmPageSetup.Glyph = My.Resources.Resources.printer_config_16
        Me.barbtnitmPageSetup.Id = 57
        Me.barbtnitmPageSetup.LargeGlyph = My.Resources.Resources.printer_config_32
        Me.barbtnitmPageSetup.Name = "barbtnitmPageSetup"
        ToolTipTitleItem2.Text = "Page Setup"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Customize the page appearance and configure various printing options."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnitmPageSetup.SuperTip = SuperToolTip2
        '
        'barbtnitmPrintPreview
        '
        Me.barbtnitmPrintPreview.Caption = "Print &Preview"
        Me.barbtnitmPrintPreview.Glyph = My.Resources.Resources.preview_16
        Me.barbtnitmPrintPreview.Id = 58
        Me.barbtnitmPrintPreview.LargeGlyph = My.Resources.Resources.printer_32
        Me.barbtnitmPrintPreview.Name = "barbtnitmPrintPreview"
        ToolTipTitleItem3.Text = "Print &Preview"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Preview and make changes to pages before printing."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnitmPrintPreview.SuperTip = SuperToolTip3
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.grpAppointments, Me.ArrangeRibbonPageGroup1, Me.NavigatorRibbonPageGroup1, Me.grpRefresh, Me.PrintRibbonPageGroup1, Me.GroupByRibbonPageGroup1, Me.TimeScaleRibbonPageGroup1, Me.LayoutRibbonPageGroup1})
        Me.RibbonPage2.MergeOrder = 0
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "Appointments"
        '
        'grpAppointments
        '
        Me.grpAppointments.ItemLinks.Add(Me.barbtnitmPractitionerAvailability)
        Me.grpAppointments.ItemLinks.Add(Me.barbtnitmOutlookExport)
        Me.grpAppointments.ItemLinks.Add(Me.barbtnitmiCalExport)
        Me.grpAppointments.ItemLinks.Add(Me.barbtnitmShowCancelled)
        Me.grpAppointments.ItemLinks.Add(Me.barbtnitmFreeTime)
        Me.grpAppointments.MergeOrder = 0
        Me.grpAppointments.Name = "grpAppointments"
        Me.grpAppointments.Text = "Appointments"
        '
        'barbtnitmPractitionerAvailability
        '
        Me.barbtnitmPractitionerAvailability.Caption = "Practitioner Availability"
        Me.barbtnitmPractitionerAvailability.Glyph = My.Resources.Resources.administrator_clock_16
        Me.barbtnitmPractitionerAvailability.Id = 3
        Me.barbtnitmPractitionerAvailability.Name = "barbtnitmPractitionerAvailability"
        '
        'barbtnitmOutlookExport
        '
        Me.barbtnitmOutlookExport.Caption = "Export to Outlook"
        Me.barbtnitmOutlookExport.Glyph = My.Resources.Resources.OutlookExport
        Me.barbtnitmOutlookExport.Id = 94
        Me.barbtnitmOutlookExport.Name = "barbtnitmOutlookExport"
        '
        'ArrangeRibbonPageGroup1
        '
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToDayViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWorkWeekViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWeekViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToMonthViewItem1)
        Me.ArrangeRibbonPageGroup1.MergeOrder = 1
        Me.ArrangeRibbonPageGroup1.Name = "ArrangeRibbonPageGroup1"
        '
        'NavigatorRibbonPageGroup1
        '
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.NavigateViewBackwardItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.NavigateViewForwardItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.GotoTodayItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewZoomInItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewZoomOutItem1)
        Me.NavigatorRibbonPageGroup1.MergeOrder = 2
        Me.NavigatorRibbonPageGroup1.Name = "NavigatorRibbonPageGroup1"
        '
        'grpRefresh
        '
        Me.grpRefresh.ItemLinks.Add(Me.barbtnitmSyncAppts)
        Me.grpRefresh.MergeOrder = 3
        Me.grpRefresh.Name = "grpRefresh"
        Me.grpRefresh.ShowCaptionButton = False
        Me.grpRefresh.Text = "Synchronise"
        '
        'barbtnitmSyncAppts
        '
        Me.barbtnitmSyncAppts.Caption = "Sync" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Appointments"
        Me.barbtnitmSyncAppts.Glyph = My.Resources.Resources.calendar_reload_16
        Me.barbtnitmSyncAppts.Id = 82
        Me.barbtnitmSyncAppts.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barbtnitmSyncAppts.ItemAppearance.Normal.Options.UseFont = True
        Me.barbtnitmSyncAppts.ItemAppearance.Normal.Options.UseForeColor = True
        Me.barbtnitmSyncAppts.ItemAppearance.Normal.Options.UseTextOptions = True
        Me.barbtnitmSyncAppts.ItemAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.barbtnitmSyncAppts.LargeGlyph = My.Resources.Resources.calendar_reload_32
        Me.barbtnitmSyncAppts.LargeGlyphHot = My.Resources.Resources.calendar_reload_321
        Me.barbtnitmSyncAppts.Name = "barbtnitmSyncAppts"
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.calendar_reload_16
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.calendar_reload_16
        ToolTipTitleItem4.Text = "Sync Appointment Book"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Synchronises the Appointment Book with the latest data from the Server."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.barbtnitmSyncAppts.SuperTip = SuperToolTip4
        '
        'PrintRibbonPageGroup1
        '
        Me.PrintRibbonPageGroup1.ItemLinks.Add(Me.barbtnitmPrintPreview)
        Me.PrintRibbonPageGroup1.ItemLinks.Add(Me.barbtnitmPageSetup)
        Me.PrintRibbonPageGroup1.MergeOrder = 4
        Me.PrintRibbonPageGroup1.Name = "PrintRibbonPageGroup1"
        Me.PrintRibbonPageGroup1.Text = ""
        '
        'GroupByRibbonPageGroup1
        '
        Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByDateItem1)
        Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByResourceItem1)
        Me.GroupByRibbonPageGroup1.MergeOrder = 5
        Me.GroupByRibbonPageGroup1.Name = "GroupByRibbonPageGroup1"
        '
        'TimeScaleRibbonPageGroup1
        '
        Me.TimeScaleRibbonPageGroup1.ItemLinks.Add(Me.SwitchTimeScalesItem1)
        Me.TimeScaleRibbonPageGroup1.MergeOrder = 6
        Me.TimeScaleRibbonPageGroup1.Name = "TimeScaleRibbonPageGroup1"
        '
        'LayoutRibbonPageGroup1
        '
        Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.SwitchShowWorkTimeOnlyItem1)
        Me.LayoutRibbonPageGroup1.MergeOrder = 7
        Me.LayoutRibbonPageGroup1.Name = "LayoutRibbonPageGroup1"
        '
        'ToolTipController1
        '
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'barchkPractitioner
        '
        Me.barchkPractitioner.Caption = "Group By Practitioner"
        Me.barchkPractitioner.Checked = True
        Me.barchkPractitioner.Id = 65
        Me.barchkPractitioner.Name = "barchkPractitioner"
        '
        'barchkDate
        '
        Me.barchkDate.Caption = "Group by Date"
        Me.barchkDate.Id = 66
        Me.barchkDate.Name = "barchkDate"
        '
        'barchkLimitedHours
        '
        Me.barchkLimitedHours.Caption = "Display Practice Hours"
        Me.barchkLimitedHours.Hint = "Show all hours, 12:00am - 11:59pm"
        Me.barchkLimitedHours.Id = 79
        Me.barchkLimitedHours.Name = "barchkLimitedHours"
        '
        'barchkAllHours
        '
        Me.barchkAllHours.Caption = "Display All Hours"
        Me.barchkAllHours.Id = 80
        Me.barchkAllHours.Name = "barchkAllHours"
        '
        'grdWaitList
        '
        Me.grdWaitList.DataSource = Me.xpCollWaitingList
        Me.grdWaitList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdWaitList.Location = New System.Drawing.Point(0, 0)
        Me.grdWaitList.MainView = Me.gvWaitList
        Me.grdWaitList.Name = "grdWaitList"
        Me.grdWaitList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddClient, Me.ddDayOfWeek, Me.ddTimeOfDay, Me.ddPractitionerID, Me.ddWaitingListNotes, Me.ddCreateAppointment, Me.btnRemoveClient, Me.ddPhone, Me.ddLocations, Me.ddPractitioners, Me.ddCreateAppointmentDisabled, Me.btnRemoveClientDisabled, Me.ddPhoneDisabled})
        Me.grdWaitList.Size = New System.Drawing.Size(792, 421)
        Me.grdWaitList.TabIndex = 0
        Me.grdWaitList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWaitList})
        '
        'xpCollWaitingList
        '
        Me.xpCollWaitingList.ObjectType = GetType(vellaLix.Data.WaitingList)
        '
        'gvWaitList
        '
        Me.gvWaitList.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.gvWaitList.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.gvWaitList.ColumnPanelRowHeight = 50
        Me.gvWaitList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID, Me.colClientGUID, Me.colDayOfWeek, Me.colTimeOfDay, Me.colDateAdded, Me.colWaitingListNotes, Me.colLocationIDs, Me.colPractitionerIDs, Me.colPractitionerID, Me.colCreateAppointment, Me.colRemoveClient, Me.colPhone})
        Me.gvWaitList.GridControl = Me.grdWaitList
        Me.gvWaitList.Images = Me.ImageCollection1
        Me.gvWaitList.Name = "gvWaitList"
        Me.gvWaitList.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvWaitList.OptionsSelection.MultiSelect = True
        Me.gvWaitList.OptionsView.AllowHtmlDrawHeaders = True
        Me.gvWaitList.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvWaitList.OptionsView.RowAutoHeight = True
        Me.gvWaitList.OptionsView.ShowGroupPanel = False
        '
        'colID
        '
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.OptionsColumn.ReadOnly = True
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "Client"
        Me.colClientGUID.ColumnEdit = Me.ddClient
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.ImageIndex = 12
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colClientGUID.Visible = True
        Me.colClientGUID.VisibleIndex = 0
        Me.colClientGUID.Width = 117
        '
        'ddClient
        '
        Me.ddClient.AutoHeight = False
        ToolTipTitleItem5.Appearance.Image = My.Resources.Resources.clients_reload_16
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = My.Resources.Resources.clients_reload_16
        ToolTipTitleItem5.Text = "Refresh Client List"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Reload the Client list to display recently added Clients"
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.ddClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, SuperToolTip5, True)})
        Me.ddClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "ClientGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", 100, "ClientFullName")})
        Me.ddClient.Name = "ddClient"
        Me.ddClient.NullText = ""
        Me.ddClient.ShowHeader = False
        '
        'colDayOfWeek
        '
        Me.colDayOfWeek.Caption = "Day Of Week"
        Me.colDayOfWeek.ColumnEdit = Me.ddDayOfWeek
        Me.colDayOfWeek.FieldName = "DayOfWeek"
        Me.colDayOfWeek.ImageIndex = 14
        Me.colDayOfWeek.Name = "colDayOfWeek"
        Me.colDayOfWeek.Visible = True
        Me.colDayOfWeek.VisibleIndex = 1
        Me.colDayOfWeek.Width = 66
        '
        'ddDayOfWeek
        '
        Me.ddDayOfWeek.AutoHeight = False
        Me.ddDayOfWeek.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddDayOfWeek.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1", "Mon"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2", "Tue"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4", "Wed"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("8", "Thu"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("16", "Fri"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("32", "Sat"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("64", "Sun")})
        Me.ddDayOfWeek.Name = "ddDayOfWeek"
        Me.ddDayOfWeek.SelectAllItemCaption = "Any"
        '
        'colTimeOfDay
        '
        Me.colTimeOfDay.ColumnEdit = Me.ddTimeOfDay
        Me.colTimeOfDay.FieldName = "TimeOfDay"
        Me.colTimeOfDay.ImageIndex = 15
        Me.colTimeOfDay.Name = "colTimeOfDay"
        Me.colTimeOfDay.Visible = True
        Me.colTimeOfDay.VisibleIndex = 2
        Me.colTimeOfDay.Width = 63
        '
        'ddTimeOfDay
        '
        Me.ddTimeOfDay.AutoHeight = False
        Me.ddTimeOfDay.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddTimeOfDay.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1", "A.M."), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2", "P.M."), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("-1", "------------------", System.Windows.Forms.CheckState.Unchecked, False), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("8", "8am"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("9", "9am"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("10", "10am"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("11", "11am"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("12", "12pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("13", "1pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("14", "2pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("15", "3pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("16", "4pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("17", "5pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("18", "6pm"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("19", "7pm")})
        Me.ddTimeOfDay.Name = "ddTimeOfDay"
        Me.ddTimeOfDay.SelectAllItemCaption = "Any"
        '
        'colDateAdded
        '
        Me.colDateAdded.FieldName = "DateAdded"
        Me.colDateAdded.Name = "colDateAdded"
        Me.colDateAdded.Visible = True
        Me.colDateAdded.VisibleIndex = 6
        Me.colDateAdded.Width = 69
        '
        'colWaitingListNotes
        '
        Me.colWaitingListNotes.Caption = "Notes"
        Me.colWaitingListNotes.ColumnEdit = Me.ddWaitingListNotes
        Me.colWaitingListNotes.FieldName = "WaitingListNotes"
        Me.colWaitingListNotes.ImageIndex = 9
        Me.colWaitingListNotes.Name = "colWaitingListNotes"
        Me.colWaitingListNotes.Visible = True
        Me.colWaitingListNotes.VisibleIndex = 5
        Me.colWaitingListNotes.Width = 145
        '
        'ddWaitingListNotes
        '
        Me.ddWaitingListNotes.AutoHeight = False
        Me.ddWaitingListNotes.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddWaitingListNotes.Name = "ddWaitingListNotes"
        '
        'colLocationIDs
        '
        Me.colLocationIDs.Caption = "Locations"
        Me.colLocationIDs.ColumnEdit = Me.ddLocations
        Me.colLocationIDs.FieldName = "LocationIDs"
        Me.colLocationIDs.Name = "colLocationIDs"
        Me.colLocationIDs.Visible = True
        Me.colLocationIDs.VisibleIndex = 3
        Me.colLocationIDs.Width = 77
        '
        'ddLocations
        '
        Me.ddLocations.AutoHeight = False
        Me.ddLocations.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddLocations.Name = "ddLocations"
        '
        'colPractitionerIDs
        '
        Me.colPractitionerIDs.Caption = "Practitioners"
        Me.colPractitionerIDs.ColumnEdit = Me.ddPractitioners
        Me.colPractitionerIDs.FieldName = "PractitionerIDs"
        Me.colPractitionerIDs.Name = "colPractitionerIDs"
        Me.colPractitionerIDs.Visible = True
        Me.colPractitionerIDs.VisibleIndex = 4
        Me.colPractitionerIDs.Width = 104
        '
        'ddPractitioners
        '
        Me.ddPractitioners.AutoHeight = False
        Me.ddPractitioners.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPractitioners.Name = "ddPractitioners"
        '
        'colPractitionerID
        '
        Me.colPractitionerID.Caption = "Practitioner"
        Me.colPractitionerID.ColumnEdit = Me.ddPractitionerID
        Me.colPractitionerID.FieldName = "PractitionerID"
        Me.colPractitionerID.ImageIndex = 13
        Me.colPractitionerID.Name = "colPractitionerID"
        Me.colPractitionerID.OptionsColumn.ShowInCustomizationForm = False
        Me.colPractitionerID.OptionsFilter.AllowAutoFilter = False
        Me.colPractitionerID.OptionsFilter.AllowFilter = False
        Me.colPractitionerID.Width = 105
        '
        'ddPractitionerID
        '
        Me.ddPractitionerID.AutoHeight = False
        Me.ddPractitionerID.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPractitionerID.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "UserID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", 100, "UserFullName")})
        Me.ddPractitionerID.Name = "ddPractitionerID"
        Me.ddPractitionerID.NullText = ""
        Me.ddPractitionerID.ShowHeader = False
        '
        'colCreateAppointment
        '
        Me.colCreateAppointment.Caption = "Create Appointment"
        Me.colCreateAppointment.ColumnEdit = Me.ddCreateAppointment
        Me.colCreateAppointment.ImageIndex = 16
        Me.colCreateAppointment.Name = "colCreateAppointment"
        Me.colCreateAppointment.OptionsColumn.AllowIncrementalSearch = False
        Me.colCreateAppointment.OptionsColumn.AllowMove = False
        Me.colCreateAppointment.OptionsColumn.AllowShowHide = False
        Me.colCreateAppointment.OptionsColumn.AllowSize = False
        Me.colCreateAppointment.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colCreateAppointment.OptionsColumn.FixedWidth = True
        Me.colCreateAppointment.OptionsColumn.ShowInCustomizationForm = False
        Me.colCreateAppointment.OptionsFilter.AllowAutoFilter = False
        Me.colCreateAppointment.OptionsFilter.AllowFilter = False
        Me.colCreateAppointment.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colCreateAppointment.Visible = True
        Me.colCreateAppointment.VisibleIndex = 7
        Me.colCreateAppointment.Width = 90
        '
        'ddCreateAppointment
        '
        Me.ddCreateAppointment.AutoHeight = False
        Me.ddCreateAppointment.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddCreateAppointment.Name = "ddCreateAppointment"
        Me.ddCreateAppointment.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colRemoveClient
        '
        Me.colRemoveClient.Caption = "Remove"
        Me.colRemoveClient.ColumnEdit = Me.btnRemoveClient
        Me.colRemoveClient.Name = "colRemoveClient"
        Me.colRemoveClient.OptionsColumn.AllowIncrementalSearch = False
        Me.colRemoveClient.OptionsColumn.AllowMove = False
        Me.colRemoveClient.OptionsColumn.AllowShowHide = False
        Me.colRemoveClient.OptionsColumn.AllowSize = False
        Me.colRemoveClient.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colRemoveClient.OptionsColumn.FixedWidth = True
        Me.colRemoveClient.OptionsColumn.ShowInCustomizationForm = False
        Me.colRemoveClient.OptionsFilter.AllowAutoFilter = False
        Me.colRemoveClient.OptionsFilter.AllowFilter = False
        Me.colRemoveClient.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colRemoveClient.Visible = True
        Me.colRemoveClient.VisibleIndex = 8
        Me.colRemoveClient.Width = 51
        '
        'btnRemoveClient
        '
        Me.btnRemoveClient.AutoHeight = False
        Me.btnRemoveClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnRemoveClient.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.btnRemoveClient.Name = "btnRemoveClient"
        Me.btnRemoveClient.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colPhone
        '
        Me.colPhone.ColumnEdit = Me.ddPhone
        Me.colPhone.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.colPhone.ImageIndex = 0
        Me.colPhone.Name = "colPhone"
        Me.colPhone.OptionsFilter.AllowAutoFilter = False
        Me.colPhone.OptionsFilter.AllowFilter = False
        Me.colPhone.Visible = True
        Me.colPhone.VisibleIndex = 9
        Me.colPhone.Width = 46
        '
        'ddPhone
        '
        Me.ddPhone.AutoHeight = False
        Me.ddPhone.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("ddPhone.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.ddPhone.Name = "ddPhone"
        Me.ddPhone.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(11, "calendar_16.png")
        Me.ImageCollection1.Images.SetKeyName(12, "user_16.png")
        Me.ImageCollection1.Images.SetKeyName(13, "role_16.png")
        Me.ImageCollection1.Images.SetKeyName(14, "calendar_month16.png")
        Me.ImageCollection1.Images.SetKeyName(15, "time_frame_16.png")
        Me.ImageCollection1.Images.SetKeyName(16, "calendar_month_16.png")
        Me.ImageCollection1.Images.SetKeyName(17, "redFlag.gif")
        Me.ImageCollection1.Images.SetKeyName(18, "sign_dollar_info_16.png")
        Me.ImageCollection1.Images.SetKeyName(19, "sign_dollar_ok_16.png")
        '
        'ddCreateAppointmentDisabled
        '
        Me.ddCreateAppointmentDisabled.AutoHeight = False
        Me.ddCreateAppointmentDisabled.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.ddCreateAppointmentDisabled.Name = "ddCreateAppointmentDisabled"
        Me.ddCreateAppointmentDisabled.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnRemoveClientDisabled
        '
        Me.btnRemoveClientDisabled.AutoHeight = False
        Me.btnRemoveClientDisabled.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "", Nothing, Nothing, True)})
        Me.btnRemoveClientDisabled.Name = "btnRemoveClientDisabled"
        Me.btnRemoveClientDisabled.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'ddPhoneDisabled
        '
        Me.ddPhoneDisabled.AutoHeight = False
        Me.ddPhoneDisabled.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "", Nothing, Nothing, True)})
        Me.ddPhoneDisabled.Name = "ddPhoneDisabled"
        Me.ddPhoneDisabled.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'mnuExit
        '
        Me.mnuExit.Caption = "E&xit"
        Me.mnuExit.Id = 6
        Me.mnuExit.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.mnuExit.Name = "mnuExit"
        '
        'barbtnitmWorkHours
        '
        Me.barbtnitmWorkHours.Caption = "Display Work Hours"
        Me.barbtnitmWorkHours.Id = 78
        Me.barbtnitmWorkHours.Name = "barbtnitmWorkHours"
        '
        'barbtnitmGetAppointmentView
        '
        Me.barbtnitmGetAppointmentView.Caption = "Open"
        Me.barbtnitmGetAppointmentView.Description = "Open Appointment Book"
        Me.barbtnitmGetAppointmentView.Glyph = My.Resources.Resources.calendar_month_16
        Me.barbtnitmGetAppointmentView.Id = 0
        Me.barbtnitmGetAppointmentView.LargeGlyph = My.Resources.Resources.calendar_month_32
        Me.barbtnitmGetAppointmentView.Name = "barbtnitmGetAppointmentView"
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.calendar_month_16
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.calendar_month_16
        ToolTipTitleItem6.Text = "Open Appointment Book"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Opens the Appointment book if not already visible."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.barbtnitmGetAppointmentView.SuperTip = SuperToolTip6
        '
        'ResourcesCheckedListBoxControl1
        '
        Me.ResourcesCheckedListBoxControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ResourcesCheckedListBoxControl1.CheckOnClick = True
        Me.ResourcesCheckedListBoxControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResourcesCheckedListBoxControl1.Location = New System.Drawing.Point(0, 19)
        Me.ResourcesCheckedListBoxControl1.Name = "ResourcesCheckedListBoxControl1"
        Me.ResourcesCheckedListBoxControl1.SchedulerControl = Me.schAppointments
        Me.ResourcesCheckedListBoxControl1.Size = New System.Drawing.Size(194, 444)
        Me.ResourcesCheckedListBoxControl1.TabIndex = 0
        '
        'chkShowAvailableOnly
        '
        Me.chkShowAvailableOnly.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkShowAvailableOnly.Location = New System.Drawing.Point(0, 0)
        Me.chkShowAvailableOnly.MenuManager = Me.RibbonControl2
        Me.chkShowAvailableOnly.Name = "chkShowAvailableOnly"
        Me.chkShowAvailableOnly.Properties.Caption = "Show available only"
        Me.chkShowAvailableOnly.Size = New System.Drawing.Size(194, 19)
        ToolTipTitleItem7.Text = "Show Available Practitioners only"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "In 'Day View' checking this option will cause the Appointment Book to display onl" & _
            "y those Practitioners that are available on the selected day."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.chkShowAvailableOnly.SuperTip = SuperToolTip7
        Me.chkShowAvailableOnly.TabIndex = 1
        '
        'grdNotepad
        '
        Me.grdNotepad.DataSource = Me.NotesBindingSource
        Me.grdNotepad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdNotepad.Location = New System.Drawing.Point(0, 0)
        Me.grdNotepad.MainView = Me.gvNotepad
        Me.grdNotepad.Name = "grdNotepad"
        Me.grdNotepad.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddNotes, Me.ddNoteDetails})
        Me.grdNotepad.Size = New System.Drawing.Size(167, 439)
        Me.grdNotepad.TabIndex = 5
        Me.grdNotepad.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvNotepad})
        '
        'gvNotepad
        '
        Me.gvNotepad.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNoteGUID, Me.colUserID, Me.colNoteText, Me.colNoteCreated, Me.colIsPublic, Me.colNoteDate, Me.colSendAsPopup, Me.colUserAcknowledged, Me.colUserAcknowledgedTime})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colUserAcknowledged
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = True
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.Appearance.Options.UseFont = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.colUserAcknowledged
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition2.Value1 = False
        StyleFormatCondition3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        StyleFormatCondition3.Appearance.Options.UseBackColor = True
        StyleFormatCondition3.ApplyToRow = True
        StyleFormatCondition3.Column = Me.colIsPublic
        StyleFormatCondition3.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition3.Value1 = True
        Me.gvNotepad.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2, StyleFormatCondition3})
        Me.gvNotepad.GridControl = Me.grdNotepad
        Me.gvNotepad.Images = Me.ImageCollection1
        Me.gvNotepad.Name = "gvNotepad"
        Me.gvNotepad.NewItemRowText = "Click here to add new note"
        Me.gvNotepad.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvNotepad.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvNotepad.OptionsView.ShowColumnHeaders = False
        Me.gvNotepad.OptionsView.ShowGroupPanel = False
        Me.gvNotepad.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colNoteCreated, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'colNoteGUID
        '
        Me.colNoteGUID.Caption = "NoteGUID"
        Me.colNoteGUID.FieldName = "NoteGUID"
        Me.colNoteGUID.Name = "colNoteGUID"
        '
        'colUserID
        '
        Me.colUserID.Caption = "UserID"
        Me.colUserID.FieldName = "UserID"
        Me.colUserID.Name = "colUserID"
        '
        'colNoteText
        '
        Me.colNoteText.Caption = "Notes"
        Me.colNoteText.ColumnEdit = Me.ddNoteDetails
        Me.colNoteText.FieldName = "NoteText"
        Me.colNoteText.ImageIndex = 9
        Me.colNoteText.Name = "colNoteText"
        Me.colNoteText.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colNoteText.Visible = True
        Me.colNoteText.VisibleIndex = 0
        Me.colNoteText.Width = 88
        '
        'ddNoteDetails
        '
        Me.ddNoteDetails.AutoHeight = False
        Me.ddNoteDetails.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("ddNoteDetails.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "Delete", Nothing, Nothing, True)})
        Me.ddNoteDetails.Name = "ddNoteDetails"
        '
        'colNoteCreated
        '
        Me.colNoteCreated.Caption = "NoteCreated"
        Me.colNoteCreated.FieldName = "NoteCreated"
        Me.colNoteCreated.Name = "colNoteCreated"
        '
        'colNoteDate
        '
        Me.colNoteDate.Caption = "NoteDate"
        Me.colNoteDate.FieldName = "NoteDate"
        Me.colNoteDate.Name = "colNoteDate"
        '
        'colSendAsPopup
        '
        Me.colSendAsPopup.FieldName = "SendAsPopup"
        Me.colSendAsPopup.Name = "colSendAsPopup"
        '
        'colUserAcknowledgedTime
        '
        Me.colUserAcknowledgedTime.FieldName = "UserAcknowledgedTime"
        Me.colUserAcknowledgedTime.Name = "colUserAcknowledgedTime"
        '
        'ddNotes
        '
        Me.ddNotes.AutoHeight = False
        Me.ddNotes.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddNotes.Name = "ddNotes"
        Me.ddNotes.ShowIcon = False
        '
        'btnNewNote
        '
        Me.btnNewNote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnNewNote.ImageIndex = 10
        Me.btnNewNote.ImageList = Me.ImageCollection1
        Me.btnNewNote.Location = New System.Drawing.Point(0, 439)
        Me.btnNewNote.Name = "btnNewNote"
        Me.btnNewNote.Size = New System.Drawing.Size(167, 24)
        Me.btnNewNote.TabIndex = 0
        Me.btnNewNote.Text = "New note..."
        '
        'AvailableHoursSchedulerStorage
        '
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.AllDay = "AllDay"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Description = "Description"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.End = "EndDate"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Label = "Label"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Location = "Location"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.RecurrenceInfo = "RecurrenceInfo"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.ReminderInfo = "ReminderInfo"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.ResourceId = "ResourceID"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Start = "StartDate"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Status = "Status"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Subject = "Subject"
        Me.AvailableHoursSchedulerStorage.Appointments.Mappings.Type = "AppointmentType"
        Me.AvailableHoursSchedulerStorage.Resources.DataMember = "vwAvailableCalendars"
        Me.AvailableHoursSchedulerStorage.Resources.Mappings.Caption = "CalendarPractitionerFullName"
        Me.AvailableHoursSchedulerStorage.Resources.Mappings.Color = "CalendarBackColour"
        Me.AvailableHoursSchedulerStorage.Resources.Mappings.Id = "CalendarVisibilityPractitionerID"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(0, 148)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(798, 491)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "No visible Calendars at present:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Select calendars from the list on the right or" & _
            " from Options > Calendars"
        '
        'DockManager1
        '
        Me.DockManager1.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerRight})
        Me.DockManager1.AutoHideSpeed = 9999
        Me.DockManager1.DockingOptions.HideImmediatelyOnAutoHide = True
        Me.DockManager1.DockingOptions.ShowCaptionImage = True
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.DockModeVS2005FadeFramesCount = 0
        Me.DockManager1.DockModeVS2005FadeSpeed = 1
        Me.DockManager1.Form = Me
        Me.DockManager1.Images = Me.ImageCollection1
        Me.DockManager1.LayoutVersion = "4.0.0.0"
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dockPanelIncomingMessages})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'hideContainerRight
        '
        Me.hideContainerRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.hideContainerRight.Controls.Add(Me.dockPanelNotes)
        Me.hideContainerRight.Controls.Add(Me.dockPanelWaitingList)
        Me.hideContainerRight.Controls.Add(Me.dockPanelQuickView)
        Me.hideContainerRight.Controls.Add(Me.dockPanelTasks)
        Me.hideContainerRight.Controls.Add(Me.dockPanelPractitioners)
        Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.hideContainerRight.Location = New System.Drawing.Point(998, 148)
        Me.hideContainerRight.Name = "hideContainerRight"
        Me.hideContainerRight.Size = New System.Drawing.Size(22, 491)
        '
        'dockPanelNotes
        '
        Me.dockPanelNotes.Controls.Add(Me.dockPanelNotes_Container)
        Me.dockPanelNotes.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelNotes.ID = New System.Guid("d6d3517c-ceab-47c0-b4cb-fe66a9dda227")
        Me.dockPanelNotes.ImageIndex = 9
        Me.dockPanelNotes.Location = New System.Drawing.Point(825, 148)
        Me.dockPanelNotes.Name = "dockPanelNotes"
        Me.dockPanelNotes.Options.ShowCloseButton = False
        Me.dockPanelNotes.Options.ShowMaximizeButton = False
        Me.dockPanelNotes.OriginalSize = New System.Drawing.Size(173, 200)
        Me.dockPanelNotes.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelNotes.SavedIndex = 0
        Me.dockPanelNotes.Size = New System.Drawing.Size(173, 491)
        Me.dockPanelNotes.Text = "Notes"
        Me.dockPanelNotes.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'dockPanelNotes_Container
        '
        Me.dockPanelNotes_Container.Controls.Add(Me.grdNotepad)
        Me.dockPanelNotes_Container.Controls.Add(Me.btnNewNote)
        Me.dockPanelNotes_Container.Location = New System.Drawing.Point(3, 25)
        Me.dockPanelNotes_Container.Name = "dockPanelNotes_Container"
        Me.dockPanelNotes_Container.Size = New System.Drawing.Size(167, 463)
        Me.dockPanelNotes_Container.TabIndex = 0
        '
        'dockPanelWaitingList
        '
        Me.dockPanelWaitingList.Controls.Add(Me.dockPanelWaitingList_Container)
        Me.dockPanelWaitingList.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelWaitingList.ID = New System.Guid("6dfb4bf7-03d5-4a12-82ed-05bc9cf83b56")
        Me.dockPanelWaitingList.ImageIndex = 16
        Me.dockPanelWaitingList.Location = New System.Drawing.Point(200, 148)
        Me.dockPanelWaitingList.Name = "dockPanelWaitingList"
        Me.dockPanelWaitingList.Options.ShowCloseButton = False
        Me.dockPanelWaitingList.Options.ShowMaximizeButton = False
        Me.dockPanelWaitingList.OriginalSize = New System.Drawing.Size(798, 200)
        Me.dockPanelWaitingList.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelWaitingList.SavedIndex = 0
        Me.dockPanelWaitingList.Size = New System.Drawing.Size(798, 491)
        Me.dockPanelWaitingList.Text = "Waiting List"
        Me.dockPanelWaitingList.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'dockPanelWaitingList_Container
        '
        Me.dockPanelWaitingList_Container.Controls.Add(Me.grdWaitList)
        Me.dockPanelWaitingList_Container.Controls.Add(Me.chkShowFilterRow)
        Me.dockPanelWaitingList_Container.Controls.Add(Me.btnPrintWaitingList)
        Me.dockPanelWaitingList_Container.Location = New System.Drawing.Point(3, 25)
        Me.dockPanelWaitingList_Container.Name = "dockPanelWaitingList_Container"
        Me.dockPanelWaitingList_Container.Size = New System.Drawing.Size(792, 463)
        Me.dockPanelWaitingList_Container.TabIndex = 0
        '
        'chkShowFilterRow
        '
        Me.chkShowFilterRow.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkShowFilterRow.Location = New System.Drawing.Point(0, 421)
        Me.chkShowFilterRow.MenuManager = Me.RibbonControl2
        Me.chkShowFilterRow.Name = "chkShowFilterRow"
        Me.chkShowFilterRow.Properties.Caption = "Show filter row"
        Me.chkShowFilterRow.Size = New System.Drawing.Size(792, 19)
        Me.chkShowFilterRow.TabIndex = 2
        '
        'btnPrintWaitingList
        '
        Me.btnPrintWaitingList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnPrintWaitingList.Image = My.Resources.Resources.printer_16
        Me.btnPrintWaitingList.Location = New System.Drawing.Point(0, 440)
        Me.btnPrintWaitingList.Name = "btnPrintWaitingList"
        Me.btnPrintWaitingList.Size = New System.Drawing.Size(792, 23)
        Me.btnPrintWaitingList.TabIndex = 1
        Me.btnPrintWaitingList.Text = "Print..."
        '
        'dockPanelQuickView
        '
        Me.dockPanelQuickView.Controls.Add(Me.DockPanel1_Container)
        Me.dockPanelQuickView.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelQuickView.ID = New System.Guid("2a2d5b86-abba-4c59-b2f1-430809f3621b")
        Me.dockPanelQuickView.ImageIndex = 11
        Me.dockPanelQuickView.Location = New System.Drawing.Point(777, 148)
        Me.dockPanelQuickView.Name = "dockPanelQuickView"
        Me.dockPanelQuickView.Options.ShowCloseButton = False
        Me.dockPanelQuickView.Options.ShowMaximizeButton = False
        Me.dockPanelQuickView.OriginalSize = New System.Drawing.Size(221, 200)
        Me.dockPanelQuickView.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelQuickView.SavedIndex = 0
        Me.dockPanelQuickView.Size = New System.Drawing.Size(221, 491)
        Me.dockPanelQuickView.Text = "Quick View"
        Me.dockPanelQuickView.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.grdAppointmentsQuickview)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 25)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(215, 463)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'grdAppointmentsQuickview
        '
        Me.grdAppointmentsQuickview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAppointmentsQuickview.Location = New System.Drawing.Point(0, 0)
        Me.grdAppointmentsQuickview.MainView = Me.gvAppointmentsQuickview
        Me.grdAppointmentsQuickview.Name = "grdAppointmentsQuickview"
        Me.grdAppointmentsQuickview.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddStartTime, Me.ddClientNameLink})
        Me.grdAppointmentsQuickview.Size = New System.Drawing.Size(215, 463)
        Me.grdAppointmentsQuickview.TabIndex = 15
        Me.grdAppointmentsQuickview.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAppointmentsQuickview})
        '
        'gvAppointmentsQuickview
        '
        Me.gvAppointmentsQuickview.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAppointmentStartTime, Me.colClientFirstLastName, Me.colClientID})
        Me.gvAppointmentsQuickview.GridControl = Me.grdAppointmentsQuickview
        Me.gvAppointmentsQuickview.Name = "gvAppointmentsQuickview"
        Me.gvAppointmentsQuickview.OptionsCustomization.AllowColumnMoving = False
        Me.gvAppointmentsQuickview.OptionsCustomization.AllowColumnResizing = False
        Me.gvAppointmentsQuickview.OptionsCustomization.AllowFilter = False
        Me.gvAppointmentsQuickview.OptionsCustomization.AllowGroup = False
        Me.gvAppointmentsQuickview.OptionsDetail.AllowZoomDetail = False
        Me.gvAppointmentsQuickview.OptionsDetail.EnableMasterViewMode = False
        Me.gvAppointmentsQuickview.OptionsDetail.ShowDetailTabs = False
        Me.gvAppointmentsQuickview.OptionsDetail.SmartDetailExpand = False
        Me.gvAppointmentsQuickview.OptionsMenu.EnableColumnMenu = False
        Me.gvAppointmentsQuickview.OptionsMenu.EnableFooterMenu = False
        Me.gvAppointmentsQuickview.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvAppointmentsQuickview.OptionsView.ShowColumnHeaders = False
        Me.gvAppointmentsQuickview.OptionsView.ShowGroupPanel = False
        Me.gvAppointmentsQuickview.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAppointmentsQuickview.OptionsView.ShowIndicator = False
        Me.gvAppointmentsQuickview.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'colAppointmentStartTime
        '
        Me.colAppointmentStartTime.Caption = "Time"
        Me.colAppointmentStartTime.ColumnEdit = Me.ddStartTime
        Me.colAppointmentStartTime.FieldName = "Start"
        Me.colAppointmentStartTime.Name = "colAppointmentStartTime"
        Me.colAppointmentStartTime.Visible = True
        Me.colAppointmentStartTime.VisibleIndex = 0
        Me.colAppointmentStartTime.Width = 43
        '
        'ddStartTime
        '
        Me.ddStartTime.AutoHeight = False
        Me.ddStartTime.DisplayFormat.FormatString = "h:mm tt"
        Me.ddStartTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddStartTime.Name = "ddStartTime"
        Me.ddStartTime.ReadOnly = True
        '
        'colClientFirstLastName
        '
        Me.colClientFirstLastName.Caption = "Client"
        Me.colClientFirstLastName.ColumnEdit = Me.ddClientNameLink
        Me.colClientFirstLastName.FieldName = "Subject"
        Me.colClientFirstLastName.Name = "colClientFirstLastName"
        Me.colClientFirstLastName.Visible = True
        Me.colClientFirstLastName.VisibleIndex = 1
        Me.colClientFirstLastName.Width = 91
        '
        'ddClientNameLink
        '
        Me.ddClientNameLink.AutoHeight = False
        Me.ddClientNameLink.Name = "ddClientNameLink"
        Me.ddClientNameLink.SingleClick = True
        '
        'colClientID
        '
        Me.colClientID.Caption = "GridColumn1"
        Me.colClientID.FieldName = "CustomFields.Item(""ClientGUID"")"
        Me.colClientID.Name = "colClientID"
        '
        'dockPanelTasks
        '
        Me.dockPanelTasks.Controls.Add(Me.ControlContainer2)
        Me.dockPanelTasks.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelTasks.ID = New System.Guid("88245a7a-6e7d-4a3a-9c54-b665caa0a895")
        Me.dockPanelTasks.Image = My.Resources.Resources.cabinet_16
        Me.dockPanelTasks.Location = New System.Drawing.Point(798, 148)
        Me.dockPanelTasks.Name = "dockPanelTasks"
        Me.dockPanelTasks.Options.ShowCloseButton = False
        Me.dockPanelTasks.Options.ShowMaximizeButton = False
        Me.dockPanelTasks.OriginalSize = New System.Drawing.Size(200, 200)
        Me.dockPanelTasks.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelTasks.SavedIndex = 1
        Me.dockPanelTasks.Size = New System.Drawing.Size(200, 491)
        Me.dockPanelTasks.Text = "Tasks"
        Me.dockPanelTasks.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer2
        '
        Me.ControlContainer2.Controls.Add(Me.SplitContainerControl1)
        Me.ControlContainer2.Controls.Add(Me.btnTaskNew)
        Me.ControlContainer2.Location = New System.Drawing.Point(3, 25)
        Me.ControlContainer2.Name = "ControlContainer2"
        Me.ControlContainer2.Size = New System.Drawing.Size(194, 463)
        Me.ControlContainer2.TabIndex = 0
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SplitContainerControl1.Panel1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grdClientTasks)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Client Tasks"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SplitContainerControl1.Panel2.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.Panel2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SplitContainerControl1.Panel2.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grdMyTasks)
        Me.SplitContainerControl1.Panel2.ShowCaption = True
        Me.SplitContainerControl1.Panel2.Tag = ""
        Me.SplitContainerControl1.Panel2.Text = "My Tasks"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(194, 440)
        Me.SplitContainerControl1.SplitterPosition = 257
        Me.SplitContainerControl1.TabIndex = 2
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grdClientTasks
        '
        Me.grdClientTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdClientTasks.ExternalRepository = Me.PersistentRepository1
        Me.grdClientTasks.Location = New System.Drawing.Point(0, 0)
        Me.grdClientTasks.MainView = Me.gvClientTasks
        Me.grdClientTasks.MenuManager = Me.RibbonControl2
        Me.grdClientTasks.Name = "grdClientTasks"
        Me.grdClientTasks.ShowOnlyPredefinedDetails = True
        Me.grdClientTasks.Size = New System.Drawing.Size(190, 234)
        Me.grdClientTasks.TabIndex = 0
        Me.grdClientTasks.ToolTipController = Me.ToolTipController1
        Me.grdClientTasks.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvClientTasks})
        '
        'PersistentRepository1
        '
        Me.PersistentRepository1.Items.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repobtnDelete, Me.repobtnOpen, Me.repoLUClient, Me.repoLUUser, Me.repoCCBEUsers, Me.repoDate})
        '
        'repobtnDelete
        '
        Me.repobtnDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.delete_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject10, "Delete record", Nothing, Nothing, True)})
        Me.repobtnDelete.Name = "repobtnDelete"
        Me.repobtnDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'repobtnOpen
        '
        Me.repobtnOpen.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject11, "Open record", Nothing, Nothing, True)})
        Me.repobtnOpen.Name = "repobtnOpen"
        Me.repobtnOpen.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'repoLUClient
        '
        Me.repoLUClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.repoLUClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "ClientGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", 100, "Name")})
        Me.repoLUClient.Name = "repoLUClient"
        Me.repoLUClient.NullText = ""
        '
        'repoLUUser
        '
        Me.repoLUUser.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoLUUser.Name = "repoLUUser"
        Me.repoLUUser.NullText = ""
        '
        'repoCCBEUsers
        '
        Me.repoCCBEUsers.AutoHeight = False
        Me.repoCCBEUsers.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoCCBEUsers.DisplayMember = "UserFirstLastName"
        Me.repoCCBEUsers.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.repoCCBEUsers.Name = "repoCCBEUsers"
        Me.repoCCBEUsers.NullValuePrompt = "(Select 1 or more Users)"
        Me.repoCCBEUsers.NullValuePromptShowForEmptyValue = True
        Me.repoCCBEUsers.ValueMember = "UserID"
        '
        'repoDate
        '
        Me.repoDate.AutoHeight = False
        Me.repoDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoDate.Name = "repoDate"
        Me.repoDate.NullValuePrompt = "No Date Set"
        Me.repoDate.NullValuePromptShowForEmptyValue = True
        '
        'repoDate.VistaTimeProperties
        '
        Me.repoDate.VistaTimeProperties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.repoDate.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repoDate.VistaTimeProperties.NullValuePrompt = "No Date Set"
        Me.repoDate.VistaTimeProperties.NullValuePromptShowForEmptyValue = True
        '
        'gvClientTasks
        '
        Me.gvClientTasks.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTaskGUID, Me.colDateDue, Me.colClient, Me.colTaskEdit, Me.colTaskDelete, Me.colUserIDs, Me.colMessage})
        Me.gvClientTasks.GridControl = Me.grdClientTasks
        Me.gvClientTasks.Images = Me.ImageCollection1
        Me.gvClientTasks.Name = "gvClientTasks"
        Me.gvClientTasks.OptionsCustomization.AllowFilter = False
        Me.gvClientTasks.OptionsCustomization.AllowGroup = False
        Me.gvClientTasks.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvClientTasks.OptionsFilter.AllowFilterEditor = False
        Me.gvClientTasks.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvClientTasks.OptionsView.ShowGroupPanel = False
        '
        'colTaskGUID
        '
        Me.colTaskGUID.Caption = "TaskGUID"
        Me.colTaskGUID.FieldName = "TaskGUID"
        Me.colTaskGUID.Name = "colTaskGUID"
        '
        'colDateDue
        '
        Me.colDateDue.Caption = "Due"
        Me.colDateDue.ColumnEdit = Me.repoDate
        Me.colDateDue.FieldName = "DateDue"
        Me.colDateDue.ImageIndex = 11
        Me.colDateDue.Name = "colDateDue"
        Me.colDateDue.OptionsColumn.AllowEdit = False
        Me.colDateDue.Visible = True
        Me.colDateDue.VisibleIndex = 0
        '
        'colClient
        '
        Me.colClient.Caption = "Client"
        Me.colClient.ColumnEdit = Me.repoLUClient
        Me.colClient.FieldName = "Client!Key"
        Me.colClient.ImageIndex = 12
        Me.colClient.Name = "colClient"
        Me.colClient.OptionsColumn.AllowEdit = False
        Me.colClient.Visible = True
        Me.colClient.VisibleIndex = 1
        '
        'colTaskEdit
        '
        Me.colTaskEdit.ColumnEdit = Me.repobtnOpen
        Me.colTaskEdit.MaxWidth = 25
        Me.colTaskEdit.MinWidth = 25
        Me.colTaskEdit.Name = "colTaskEdit"
        Me.colTaskEdit.OptionsFilter.AllowFilter = False
        Me.colTaskEdit.ToolTip = "Edit Task"
        Me.colTaskEdit.Visible = True
        Me.colTaskEdit.VisibleIndex = 2
        Me.colTaskEdit.Width = 25
        '
        'colTaskDelete
        '
        Me.colTaskDelete.ColumnEdit = Me.repobtnDelete
        Me.colTaskDelete.MaxWidth = 25
        Me.colTaskDelete.MinWidth = 25
        Me.colTaskDelete.Name = "colTaskDelete"
        Me.colTaskDelete.OptionsFilter.AllowFilter = False
        Me.colTaskDelete.ToolTip = "Delete Task"
        Me.colTaskDelete.Visible = True
        Me.colTaskDelete.VisibleIndex = 3
        Me.colTaskDelete.Width = 25
        '
        'colUserIDs
        '
        Me.colUserIDs.Caption = "Users"
        Me.colUserIDs.FieldName = "UserIDs"
        Me.colUserIDs.Name = "colUserIDs"
        '
        'colMessage
        '
        Me.colMessage.Caption = "Message"
        Me.colMessage.FieldName = "Message"
        Me.colMessage.Name = "colMessage"
        '
        'grdMyTasks
        '
        Me.grdMyTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMyTasks.ExternalRepository = Me.PersistentRepository1
        Me.grdMyTasks.Location = New System.Drawing.Point(0, 0)
        Me.grdMyTasks.MainView = Me.gvMyTasks
        Me.grdMyTasks.MenuManager = Me.RibbonControl2
        Me.grdMyTasks.Name = "grdMyTasks"
        Me.grdMyTasks.ShowOnlyPredefinedDetails = True
        Me.grdMyTasks.Size = New System.Drawing.Size(190, 152)
        Me.grdMyTasks.TabIndex = 0
        Me.grdMyTasks.ToolTipController = Me.ToolTipController1
        Me.grdMyTasks.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMyTasks})
        '
        'gvMyTasks
        '
        Me.gvMyTasks.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMyTaskGUID, Me.colMyDateDue, Me.colMyClient, Me.colMyEdit, Me.colMyDelete, Me.colMyUsers, Me.colMyMessage})
        Me.gvMyTasks.GridControl = Me.grdMyTasks
        Me.gvMyTasks.Images = Me.ImageCollection1
        Me.gvMyTasks.Name = "gvMyTasks"
        Me.gvMyTasks.OptionsCustomization.AllowFilter = False
        Me.gvMyTasks.OptionsCustomization.AllowGroup = False
        Me.gvMyTasks.OptionsCustomization.AllowRowSizing = True
        Me.gvMyTasks.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvMyTasks.OptionsView.RowAutoHeight = True
        Me.gvMyTasks.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvMyTasks.OptionsView.ShowGroupPanel = False
        '
        'colMyTaskGUID
        '
        Me.colMyTaskGUID.Caption = "TaskGUID"
        Me.colMyTaskGUID.FieldName = "TaskGUID"
        Me.colMyTaskGUID.Name = "colMyTaskGUID"
        '
        'colMyDateDue
        '
        Me.colMyDateDue.Caption = "Due"
        Me.colMyDateDue.ColumnEdit = Me.repoDate
        Me.colMyDateDue.FieldName = "DateDue"
        Me.colMyDateDue.ImageIndex = 11
        Me.colMyDateDue.Name = "colMyDateDue"
        Me.colMyDateDue.OptionsColumn.AllowEdit = False
        Me.colMyDateDue.OptionsFilter.AllowAutoFilter = False
        Me.colMyDateDue.OptionsFilter.AllowFilter = False
        Me.colMyDateDue.Visible = True
        Me.colMyDateDue.VisibleIndex = 0
        '
        'colMyClient
        '
        Me.colMyClient.Caption = "Client"
        Me.colMyClient.FieldName = "Client!Key"
        Me.colMyClient.ImageIndex = 12
        Me.colMyClient.Name = "colMyClient"
        Me.colMyClient.OptionsColumn.AllowEdit = False
        Me.colMyClient.OptionsFilter.AllowAutoFilter = False
        Me.colMyClient.OptionsFilter.AllowFilter = False
        '
        'colMyEdit
        '
        Me.colMyEdit.ColumnEdit = Me.repobtnOpen
        Me.colMyEdit.MaxWidth = 25
        Me.colMyEdit.MinWidth = 25
        Me.colMyEdit.Name = "colMyEdit"
        Me.colMyEdit.OptionsFilter.AllowFilter = False
        Me.colMyEdit.ToolTip = "Edit Task"
        Me.colMyEdit.Visible = True
        Me.colMyEdit.VisibleIndex = 2
        Me.colMyEdit.Width = 25
        '
        'colMyDelete
        '
        Me.colMyDelete.ColumnEdit = Me.repobtnDelete
        Me.colMyDelete.MaxWidth = 25
        Me.colMyDelete.MinWidth = 25
        Me.colMyDelete.Name = "colMyDelete"
        Me.colMyDelete.OptionsFilter.AllowFilter = False
        Me.colMyDelete.ToolTip = "Delete Task"
        Me.colMyDelete.Visible = True
        Me.colMyDelete.VisibleIndex = 3
        Me.colMyDelete.Width = 25
        '
        'colMyUsers
        '
        Me.colMyUsers.Caption = "Users"
        Me.colMyUsers.FieldName = "UserIDs"
        Me.colMyUsers.Name = "colMyUsers"
        '
        'colMyMessage
        '
        Me.colMyMessage.Caption = "Message"
        Me.colMyMessage.FieldName = "Message"
        Me.colMyMessage.ImageIndex = 9
        Me.colMyMessage.Name = "colMyMessage"
        Me.colMyMessage.Visible = True
        Me.colMyMessage.VisibleIndex = 1
        '
        'btnTaskNew
        '
        Me.btnTaskNew.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnTaskNew.Image = My.Resources.Resources.cabinet_16
        Me.btnTaskNew.Location = New System.Drawing.Point(0, 440)
        Me.btnTaskNew.Name = "btnTaskNew"
        Me.btnTaskNew.Size = New System.Drawing.Size(194, 23)
        Me.btnTaskNew.TabIndex = 1
        Me.btnTaskNew.Text = "New Task..."
        '
        'dockPanelPractitioners
        '
        Me.dockPanelPractitioners.Controls.Add(Me.ControlContainer1)
        Me.dockPanelPractitioners.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelPractitioners.ID = New System.Guid("9a051c6c-3260-4a64-9be8-30f418e2504b")
        Me.dockPanelPractitioners.ImageIndex = 13
        Me.dockPanelPractitioners.Location = New System.Drawing.Point(798, 148)
        Me.dockPanelPractitioners.Name = "dockPanelPractitioners"
        Me.dockPanelPractitioners.Options.ShowCloseButton = False
        Me.dockPanelPractitioners.Options.ShowMaximizeButton = False
        Me.dockPanelPractitioners.OriginalSize = New System.Drawing.Size(200, 200)
        Me.dockPanelPractitioners.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelPractitioners.SavedIndex = 0
        Me.dockPanelPractitioners.Size = New System.Drawing.Size(200, 491)
        Me.dockPanelPractitioners.Text = "Visible Calendars"
        Me.dockPanelPractitioners.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.ResourcesCheckedListBoxControl1)
        Me.ControlContainer1.Controls.Add(Me.chkShowAvailableOnly)
        Me.ControlContainer1.Location = New System.Drawing.Point(3, 25)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(194, 463)
        Me.ControlContainer1.TabIndex = 0
        '
        'dockPanelIncomingMessages
        '
        Me.dockPanelIncomingMessages.Controls.Add(Me.ControlContainer3)
        Me.dockPanelIncomingMessages.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dockPanelIncomingMessages.ID = New System.Guid("58da7962-d5d0-41c3-bbe2-daabeb2bf2f4")
        Me.dockPanelIncomingMessages.Location = New System.Drawing.Point(798, 148)
        Me.dockPanelIncomingMessages.Name = "dockPanelIncomingMessages"
        Me.dockPanelIncomingMessages.OriginalSize = New System.Drawing.Size(200, 200)
        Me.dockPanelIncomingMessages.Size = New System.Drawing.Size(200, 491)
        Me.dockPanelIncomingMessages.Text = "Incoming SMS Messages"
        '
        'ControlContainer3
        '
        Me.ControlContainer3.Controls.Add(Me.grdIncomingSMS)
        Me.ControlContainer3.Location = New System.Drawing.Point(3, 25)
        Me.ControlContainer3.Name = "ControlContainer3"
        Me.ControlContainer3.Size = New System.Drawing.Size(194, 463)
        Me.ControlContainer3.TabIndex = 0
        '
        'grdIncomingSMS
        '
        Me.grdIncomingSMS.ContextMenuStrip = Me.mnuIncomingSMS
        Me.grdIncomingSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdIncomingSMS.ExternalRepository = Me.PersistentRepository1
        Me.grdIncomingSMS.Location = New System.Drawing.Point(0, 0)
        Me.grdIncomingSMS.MainView = Me.gvIncomingSMS
        Me.grdIncomingSMS.MenuManager = Me.RibbonControl2
        Me.grdIncomingSMS.Name = "grdIncomingSMS"
        Me.grdIncomingSMS.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemRichTextEdit1, Me.btnCompleted})
        Me.grdIncomingSMS.ShowOnlyPredefinedDetails = True
        Me.grdIncomingSMS.Size = New System.Drawing.Size(194, 463)
        Me.grdIncomingSMS.TabIndex = 0
        Me.grdIncomingSMS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvIncomingSMS})
        '
        'mnuIncomingSMS
        '
        Me.mnuIncomingSMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarkAsCompletedToolStripMenuItem})
        Me.mnuIncomingSMS.Name = "mnuIncomingSMS"
        Me.mnuIncomingSMS.ShowImageMargin = False
        Me.mnuIncomingSMS.Size = New System.Drawing.Size(153, 26)
        '
        'MarkAsCompletedToolStripMenuItem
        '
        Me.MarkAsCompletedToolStripMenuItem.Name = "MarkAsCompletedToolStripMenuItem"
        Me.MarkAsCompletedToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MarkAsCompletedToolStripMenuItem.Text = "Mark as Completed"
        '
        'gvIncomingSMS
        '
        Me.gvIncomingSMS.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTaskGUIDS, Me.colMessageS, Me.colProcessed, Me.colDateCreated})
        Me.gvIncomingSMS.CustomizationFormBounds = New System.Drawing.Rectangle(0, 390, 216, 183)
        Me.gvIncomingSMS.GridControl = Me.grdIncomingSMS
        Me.gvIncomingSMS.Name = "gvIncomingSMS"
        Me.gvIncomingSMS.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvIncomingSMS.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvIncomingSMS.OptionsCustomization.AllowFilter = False
        Me.gvIncomingSMS.OptionsCustomization.AllowGroup = False
        Me.gvIncomingSMS.OptionsCustomization.AllowRowSizing = True
        Me.gvIncomingSMS.OptionsView.RowAutoHeight = True
        Me.gvIncomingSMS.OptionsView.ShowColumnHeaders = False
        Me.gvIncomingSMS.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvIncomingSMS.OptionsView.ShowGroupPanel = False
        '
        'colTaskGUIDS
        '
        Me.colTaskGUIDS.Caption = "TaskGUID"
        Me.colTaskGUIDS.FieldName = "TaskGUID"
        Me.colTaskGUIDS.Name = "colTaskGUIDS"
        '
        'colMessageS
        '
        Me.colMessageS.AppearanceCell.Options.UseTextOptions = True
        Me.colMessageS.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colMessageS.Caption = "Message"
        Me.colMessageS.ColumnEdit = Me.RepositoryItemRichTextEdit1
        Me.colMessageS.FieldName = "Message"
        Me.colMessageS.Name = "colMessageS"
        Me.colMessageS.OptionsColumn.AllowEdit = False
        Me.colMessageS.Visible = True
        Me.colMessageS.VisibleIndex = 0
        Me.colMessageS.Width = 87
        '
        'RepositoryItemRichTextEdit1
        '
        Me.RepositoryItemRichTextEdit1.DocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Html
        Me.RepositoryItemRichTextEdit1.Name = "RepositoryItemRichTextEdit1"
        Me.RepositoryItemRichTextEdit1.ReadOnly = True
        Me.RepositoryItemRichTextEdit1.ShowCaretInReadOnly = False
        '
        'colProcessed
        '
        Me.colProcessed.Caption = "Completed"
        Me.colProcessed.ColumnEdit = Me.btnCompleted
        Me.colProcessed.MinWidth = 30
        Me.colProcessed.Name = "colProcessed"
        Me.colProcessed.Visible = True
        Me.colProcessed.VisibleIndex = 1
        Me.colProcessed.Width = 30
        '
        'btnCompleted
        '
        Me.btnCompleted.AutoHeight = False
        ToolTipTitleItem8.Appearance.Image = My.Resources.Resources.ok_16
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = My.Resources.Resources.ok_16
        ToolTipTitleItem8.Text = "Completed:"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Clicking this button marks the SMS as 'Completed'.  That is, any actions required" & _
            " to be taken in response to this SMS have been completed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The SMS will be re" & _
            "moved from this view after clicking."
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "All Incoming SMS messages (past and present) can be viewed in the Incoming SMS Re" & _
            "port."
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem9)
        Me.btnCompleted.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", 25, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.ok_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, SuperToolTip8, True)})
        Me.btnCompleted.Name = "btnCompleted"
        Me.btnCompleted.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colDateCreated
        '
        Me.colDateCreated.Caption = "Date"
        Me.colDateCreated.FieldName = "DateCreated"
        Me.colDateCreated.Name = "colDateCreated"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.RepositoryItemTextEdit1.Appearance.Options.UseTextOptions = True
        Me.RepositoryItemTextEdit1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        Me.RepositoryItemTextEdit1.ReadOnly = True
        '
        'schLayoutControl
        '
        Me.schLayoutControl.Controls.Add(Me.schAppointments)
        Me.schLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.schLayoutControl.Location = New System.Drawing.Point(0, 148)
        Me.schLayoutControl.Name = "schLayoutControl"
        Me.schLayoutControl.Root = Me.schedulerLayoutControlGroup
        Me.schLayoutControl.Size = New System.Drawing.Size(798, 491)
        Me.schLayoutControl.TabIndex = 14
        Me.schLayoutControl.Text = "LayoutControl1"
        '
        'schedulerLayoutControlGroup
        '
        Me.schedulerLayoutControlGroup.CustomizationFormText = "Root"
        Me.schedulerLayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.schedulerLayoutControlGroup.GroupBordersVisible = False
        Me.schedulerLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.PracBtnGrp})
        Me.schedulerLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.schedulerLayoutControlGroup.Name = "Root"
        Me.schedulerLayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.schedulerLayoutControlGroup.Size = New System.Drawing.Size(798, 491)
        Me.schedulerLayoutControlGroup.Text = "Root"
        Me.schedulerLayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.schAppointments
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(796, 469)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'PracBtnGrp
        '
        Me.PracBtnGrp.CustomizationFormText = "PracBtnGrp"
        Me.PracBtnGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1})
        Me.PracBtnGrp.Location = New System.Drawing.Point(0, 469)
        Me.PracBtnGrp.Name = "PracBtnGrp"
        Me.PracBtnGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.PracBtnGrp.Size = New System.Drawing.Size(796, 20)
        Me.PracBtnGrp.Text = "PracBtnGrp"
        Me.PracBtnGrp.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(786, 10)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SchedulerBarController1
        '
        Me.SchedulerBarController1.BarItems.Add(Me.OpenScheduleItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SaveScheduleItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NewAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NewRecurringAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NavigateViewBackwardItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NavigateViewForwardItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GotoTodayItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ViewZoomInItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ViewZoomOutItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToDayViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToWorkWeekViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToWeekViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToMonthViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByDateItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByResourceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeScaleWidthItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesCaptionItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchShowWorkTimeOnlyItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditAppointmentQueryItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditOccurrenceUICommandItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditSeriesUICommandItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteAppointmentsItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteOccurrenceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteSeriesItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SplitAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentStatusItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentLabelItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ToggleRecurrenceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentReminderItem1)
        Me.SchedulerBarController1.Control = Me.schAppointments
        '
        'ImagesRedNumeric
        '
        Me.ImagesRedNumeric.ImageStream = CType(resources.GetObject("ImagesRedNumeric.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImagesRedNumeric.Images.SetKeyName(0, "red01.png")
        Me.ImagesRedNumeric.Images.SetKeyName(1, "red02.png")
        Me.ImagesRedNumeric.Images.SetKeyName(2, "red03.png")
        Me.ImagesRedNumeric.Images.SetKeyName(3, "red04.png")
        Me.ImagesRedNumeric.Images.SetKeyName(4, "red05.png")
        Me.ImagesRedNumeric.Images.SetKeyName(5, "red06.png")
        Me.ImagesRedNumeric.Images.SetKeyName(6, "red07.png")
        Me.ImagesRedNumeric.Images.SetKeyName(7, "red08.png")
        Me.ImagesRedNumeric.Images.SetKeyName(8, "red09.png")
        Me.ImagesRedNumeric.Images.SetKeyName(9, "red10.png")
        '
        'AppointmentBookView
        '
        Me.ClientSize = New System.Drawing.Size(1020, 639)
        Me.Controls.Add(Me.schLayoutControl)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.dockPanelIncomingMessages)
        Me.Controls.Add(Me.hideContainerRight)
        Me.Controls.Add(Me.RibbonControl2)
        Me.Name = "AppointmentBookView"
        Me.Ribbon = Me.RibbonControl2
        Me.Text = "Appointments"
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentsDataSetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VwAvailableCalendarsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schAppointments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdWaitList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xpCollWaitingList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvWaitList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddDayOfWeek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddTimeOfDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddWaitingListNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLocations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPractitioners, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPractitionerID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddCreateAppointment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRemoveClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddCreateAppointmentDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRemoveClientDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPhoneDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResourcesCheckedListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowAvailableOnly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNotepad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NotesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvNotepad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddNoteDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AvailableHoursSchedulerStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hideContainerRight.ResumeLayout(False)
        Me.dockPanelNotes.ResumeLayout(False)
        Me.dockPanelNotes_Container.ResumeLayout(False)
        Me.dockPanelWaitingList.ResumeLayout(False)
        Me.dockPanelWaitingList_Container.ResumeLayout(False)
        CType(Me.chkShowFilterRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPanelQuickView.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grdAppointmentsQuickview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAppointmentsQuickview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddStartTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClientNameLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPanelTasks.ResumeLayout(False)
        Me.ControlContainer2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grdClientTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repobtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repobtnOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoLUClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoLUUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoCCBEUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDate.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClientTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMyTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMyTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dockPanelPractitioners.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        Me.dockPanelIncomingMessages.ResumeLayout(False)
        Me.ControlContainer3.ResumeLayout(False)
        CType(Me.grdIncomingSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuIncomingSMS.ResumeLayout(False)
        CType(Me.gvIncomingSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCompleted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.schLayoutControl.ResumeLayout(False)
        CType(Me.schedulerLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PracBtnGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagesRedNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
