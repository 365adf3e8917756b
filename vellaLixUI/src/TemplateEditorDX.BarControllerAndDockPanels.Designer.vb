Partial Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm
    Implements vellaLix.MPPresenter.ITemplateEditorTX

    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TemplateEditorDX))
        HeaderFooterRibbonPageGroup1.ItemLinks.Add(Me.InsertPageCountItem1)
        HeaderFooterRibbonPageGroup1.Name = "HeaderFooterRibbonPageGroup1"
        TextRibbonPageGroup1.ItemLinks.Add(Me.InsertTextBoxItem1)
        TextRibbonPageGroup1.Name = "TextRibbonPageGroup1"
        SymbolsRibbonPageGroup1.ItemLinks.Add(Me.InsertSymbolItem1)
        SymbolsRibbonPageGroup1.Name = "SymbolsRibbonPageGroup1"
        Me.ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.DocumentViewsRibbonPageGroup1, Me.ShowRibbonPageGroup1, Me.ZoomRibbonPageGroup1})
        Me.ViewRibbonPage1.MergeOrder = 3
        Me.ViewRibbonPage1.Name = "ViewRibbonPage1"
        Me.DocumentViewsRibbonPageGroup1.ItemLinks.Add(Me.SwitchToSimpleViewItem1)
        Me.DocumentViewsRibbonPageGroup1.ItemLinks.Add(Me.SwitchToDraftViewItem1)
        Me.DocumentViewsRibbonPageGroup1.ItemLinks.Add(Me.SwitchToPrintLayoutViewItem1)
        Me.DocumentViewsRibbonPageGroup1.Name = "DocumentViewsRibbonPageGroup1"
        Me.ShowRibbonPageGroup1.ItemLinks.Add(Me.ToggleShowHorizontalRulerItem1)
        Me.ShowRibbonPageGroup1.ItemLinks.Add(Me.ToggleShowVerticalRulerItem1)
        Me.ShowRibbonPageGroup1.Name = "ShowRibbonPageGroup1"
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.ZoomOutItem1)
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.ZoomInItem1)
        Me.ZoomRibbonPageGroup1.Name = "ZoomRibbonPageGroup1"
        Me.pgeLabel.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgWizard, Me.RibbonPageGroup1, Me.rpgStep1, Me.rpgStep2, Me.rpgStep3, Me.RibbonPageGroup2, Me.RibbonPageGroup3})
        Me.pgeLabel.MergeOrder = 4
        Me.pgeLabel.Name = "pgeLabel"
        Me.pgeLabel.Text = "Labels"
        Me.rpgWizard.AllowTextClipping = False
        Me.rpgWizard.ItemLinks.Add(Me.bbiLabelWizard)
        Me.rpgWizard.Name = "rpgWizard"
        Me.rpgWizard.Text = "Wizard"
        Me.RibbonPageGroup1.AllowTextClipping = False
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.rpgStep1.ItemLinks.Add(Me.bbiNewLabelTemplate)
        Me.rpgStep1.ItemLinks.Add(Me.bar)
        Me.rpgStep1.ItemLinks.Add(Me.beiLabelTemplates)
        Me.rpgStep1.Name = "rpgStep1"
        Me.rpgStep1.Text = "Step 1"
        Me.rpgStep2.ItemLinks.Add(Me.bbiListSelection)
        Me.rpgStep2.Name = "rpgStep2"
        Me.rpgStep2.Text = "Step 2"
        Me.rpgStep3.ItemLinks.Add(Me.bbiStartMerge)
        Me.rpgStep3.ItemLinks.Add(Me.PrintPreviewItem1, True)
        Me.rpgStep3.ItemLinks.Add(Me.PrintItem1)
        Me.rpgStep3.ItemLinks.Add(Me.bbiSaveAsTemplate)
        Me.rpgStep3.Name = "rpgStep3"
        Me.rpgStep3.Text = "Step 3"
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bciShowTheBorders)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Label Frame"
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ChangeSectionPageOrientationItem1)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ChangeSectionPaperKindItem1)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Page Setup"
        Me.PageLayoutRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PageSetupRibbonPageGroup1, Me.PageBackgroundRibbonPageGroup1})
        Me.PageLayoutRibbonPage1.MergeOrder = 5
        Me.PageLayoutRibbonPage1.Name = "PageLayoutRibbonPage1"
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionPageMarginsItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionPageOrientationItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionPaperKindItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionColumnsItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.InsertBreakItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionLineNumberingItem1)
        Me.PageSetupRibbonPageGroup1.Name = "PageSetupRibbonPageGroup1"
        Me.PageBackgroundRibbonPageGroup1.ItemLinks.Add(Me.ChangePageColorItem1)
        Me.PageBackgroundRibbonPageGroup1.Name = "PageBackgroundRibbonPageGroup1"
        Me.RepositoryItemLookUpEdit3.AutoHeight = False
        Me.RepositoryItemLookUpEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit3.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentGUID", "AppointmentGUID", 161, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentStartTime", "AppointmentStartTime", 183, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.RepositoryItemLookUpEdit3.DisplayMember = "Appointments.AppointmentStartTime"
        Me.RepositoryItemLookUpEdit3.Name = "RepositoryItemLookUpEdit3"
        Me.RepositoryItemLookUpEdit3.NullText = ""
        Me.RepositoryItemLookUpEdit3.ShowHeader = False
        Me.RepositoryItemLookUpEdit3.ValueMember = "Appointments.AppointmentGUID"
        Me.ddCheckAsYouType.AutoHeight = False
        Me.ddCheckAsYouType.Name = "ddCheckAsYouType"
        Me.ceShowLabelBorders.AutoHeight = False
        Me.ceShowLabelBorders.Name = "ceShowLabelBorders"
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 814)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1150, 27)
        Me.BarButtonItem3.Caption = "Paste"
        Me.BarButtonItem3.Id = 44
        Me.BarButtonItem3.Name = "BarButtonItem3"
        Me.BarButtonItem4.Caption = "Font"
        Me.BarButtonItem4.Id = 45
        Me.BarButtonItem4.Name = "BarButtonItem4"
        Me.BarButtonItem2.Caption = "Copy"
        Me.BarButtonItem2.Id = 43
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem1.Caption = "Cut"
        Me.BarButtonItem1.Id = 42
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem5.Id = -1
        Me.BarButtonItem5.Name = "BarButtonItem5"
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        Me.DockManager1.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerLeft})
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.DockMode = DevExpress.XtraBars.Docking.Helpers.DockMode.Standard
        Me.DockManager1.Form = Me
        Me.DockManager1.Images = Me.DockPanelImageCollection
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.pnlClientDetails})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        Me.hideContainerLeft.BackColor = System.Drawing.SystemColors.Control
        Me.hideContainerLeft.Controls.Add(Me.pnlReferrer)
        Me.hideContainerLeft.Controls.Add(Me.pnlAppointments)
        Me.hideContainerLeft.Controls.Add(Me.pnlConsultation)
        Me.hideContainerLeft.Controls.Add(Me.pnlClientHistory)
        Me.hideContainerLeft.Controls.Add(Me.pnlSnippets)
        Me.hideContainerLeft.Controls.Add(Me.pnlTables)
        Me.hideContainerLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.hideContainerLeft.Location = New System.Drawing.Point(0, 142)
        Me.hideContainerLeft.Name = "hideContainerLeft"
        Me.hideContainerLeft.Size = New System.Drawing.Size(19, 672)
        Me.pnlReferrer.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pnlReferrer.Appearance.Options.UseBackColor = True
        Me.pnlReferrer.Controls.Add(Me.ControlContainer2)
        Me.pnlReferrer.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlReferrer.ID = New System.Guid("79fbfb19-6620-45f1-be3b-dad9b0233031")
        Me.pnlReferrer.ImageIndex = 0
        Me.pnlReferrer.Location = New System.Drawing.Point(0, 0)
        Me.pnlReferrer.Name = "pnlReferrer"
        Me.pnlReferrer.Options.AllowDockFill = False
        Me.pnlReferrer.Options.FloatOnDblClick = False
        Me.pnlReferrer.Options.ShowAutoHideButton = False
        Me.pnlReferrer.Options.ShowCloseButton = False
        Me.pnlReferrer.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlReferrer.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlReferrer.SavedIndex = 0
        Me.pnlReferrer.Size = New System.Drawing.Size(200, 672)
        Me.pnlReferrer.Text = "Referrer"
        Me.pnlReferrer.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Me.ControlContainer2.Controls.Add(Me.lstReferrer)
        Me.ControlContainer2.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainer2.Name = "ControlContainer2"
        Me.ControlContainer2.Size = New System.Drawing.Size(192, 645)
        Me.ControlContainer2.TabIndex = 0
        Me.lstReferrer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstReferrer.Location = New System.Drawing.Point(0, 0)
        Me.lstReferrer.Name = "lstReferrer"
        Me.lstReferrer.Size = New System.Drawing.Size(192, 645)
        Me.lstReferrer.TabIndex = 0
        Me.pnlAppointments.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAppointments.Appearance.Image = My.Resources.Resources.data_ok
        Me.pnlAppointments.Appearance.Options.UseBackColor = True
        Me.pnlAppointments.Appearance.Options.UseImage = True
        Me.pnlAppointments.Controls.Add(Me.ControlContainerSnippets)
        Me.pnlAppointments.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlAppointments.ID = New System.Guid("de7927da-99b6-4dcd-be68-590320b3e87a")
        Me.pnlAppointments.ImageIndex = 1
        Me.pnlAppointments.Location = New System.Drawing.Point(0, 0)
        Me.pnlAppointments.Name = "pnlAppointments"
        Me.pnlAppointments.Options.AllowDockFill = False
        Me.pnlAppointments.Options.AllowFloating = False
        Me.pnlAppointments.Options.FloatOnDblClick = False
        Me.pnlAppointments.Options.ShowCloseButton = False
        Me.pnlAppointments.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlAppointments.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlAppointments.SavedIndex = 0
        Me.pnlAppointments.Size = New System.Drawing.Size(200, 672)
        Me.pnlAppointments.Text = "Appointment"
        Me.pnlAppointments.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Me.ControlContainerSnippets.Controls.Add(Me.lstAppointment)
        Me.ControlContainerSnippets.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainerSnippets.Name = "ControlContainerSnippets"
        Me.ControlContainerSnippets.Size = New System.Drawing.Size(192, 645)
        Me.ControlContainerSnippets.TabIndex = 0
        Me.pnlConsultation.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pnlConsultation.Appearance.Options.UseBackColor = True
        Me.pnlConsultation.Controls.Add(Me.ControlContainer1)
        Me.pnlConsultation.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlConsultation.ID = New System.Guid("fdaa1a86-7733-4d01-a956-1395ccb8a72c")
        Me.pnlConsultation.ImageIndex = 2
        Me.pnlConsultation.Location = New System.Drawing.Point(0, 0)
        Me.pnlConsultation.Name = "pnlConsultation"
        Me.pnlConsultation.Options.AllowDockFill = False
        Me.pnlConsultation.Options.AllowFloating = False
        Me.pnlConsultation.Options.FloatOnDblClick = False
        Me.pnlConsultation.Options.ShowCloseButton = False
        Me.pnlConsultation.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlConsultation.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlConsultation.SavedIndex = 0
        Me.pnlConsultation.Size = New System.Drawing.Size(200, 672)
        Me.pnlConsultation.Text = "Consultation"
        Me.pnlConsultation.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Me.ControlContainer1.Controls.Add(Me.lstConsultation)
        Me.ControlContainer1.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(192, 645)
        Me.ControlContainer1.TabIndex = 0
        Me.lstConsultation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstConsultation.Location = New System.Drawing.Point(0, 0)
        Me.lstConsultation.Name = "lstConsultation"
        Me.lstConsultation.Size = New System.Drawing.Size(192, 645)
        Me.lstConsultation.TabIndex = 0
        Me.pnlClientHistory.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pnlClientHistory.Appearance.Options.UseBackColor = True
        Me.pnlClientHistory.Controls.Add(Me.ControlContainer4)
        Me.pnlClientHistory.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlClientHistory.ID = New System.Guid("2fd31c46-5f3e-421b-80ec-c88f597d7745")
        Me.pnlClientHistory.ImageIndex = 4
        Me.pnlClientHistory.Location = New System.Drawing.Point(0, 0)
        Me.pnlClientHistory.Name = "pnlClientHistory"
        Me.pnlClientHistory.Options.AllowDockFill = False
        Me.pnlClientHistory.Options.AllowFloating = False
        Me.pnlClientHistory.Options.FloatOnDblClick = False
        Me.pnlClientHistory.Options.ShowCloseButton = False
        Me.pnlClientHistory.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlClientHistory.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlClientHistory.SavedIndex = 1
        Me.pnlClientHistory.Size = New System.Drawing.Size(200, 672)
        Me.pnlClientHistory.Text = "Client History"
        Me.pnlClientHistory.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Me.ControlContainer4.Controls.Add(Me.lstClientHistory)
        Me.ControlContainer4.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainer4.Name = "ControlContainer4"
        Me.ControlContainer4.Size = New System.Drawing.Size(192, 645)
        Me.ControlContainer4.TabIndex = 0
        Me.lstClientHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstClientHistory.Location = New System.Drawing.Point(0, 0)
        Me.lstClientHistory.Name = "lstClientHistory"
        Me.lstClientHistory.Size = New System.Drawing.Size(192, 645)
        Me.lstClientHistory.TabIndex = 0
        Me.pnlSnippets.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSnippets.Appearance.Options.UseBackColor = True
        Me.pnlSnippets.Controls.Add(Me.ControlContainer5)
        Me.pnlSnippets.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlSnippets.ID = New System.Guid("21f0a989-7f7f-4ccd-8639-39610c8c7287")
        Me.pnlSnippets.ImageIndex = 5
        Me.pnlSnippets.Location = New System.Drawing.Point(0, 0)
        Me.pnlSnippets.Name = "pnlSnippets"
        Me.pnlSnippets.Options.AllowFloating = False
        Me.pnlSnippets.Options.FloatOnDblClick = False
        Me.pnlSnippets.Options.ShowCloseButton = False
        Me.pnlSnippets.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlSnippets.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlSnippets.SavedIndex = 1
        Me.pnlSnippets.Size = New System.Drawing.Size(200, 672)
        Me.pnlSnippets.Text = "Snippets"
        Me.pnlSnippets.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Me.ControlContainer5.Controls.Add(Me.lstSnippets)
        Me.ControlContainer5.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainer5.Name = "ControlContainer5"
        Me.ControlContainer5.Size = New System.Drawing.Size(192, 645)
        Me.ControlContainer5.TabIndex = 0
        Me.lstSnippets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSnippets.IncrementalSearch = True
        Me.lstSnippets.Location = New System.Drawing.Point(0, 0)
        Me.lstSnippets.Name = "lstSnippets"
        Me.lstSnippets.Size = New System.Drawing.Size(192, 645)
        Me.lstSnippets.TabIndex = 0
        Me.pnlTables.Controls.Add(Me.DockPanel1_Container)
        Me.pnlTables.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlTables.ID = New System.Guid("0b9075ff-8761-446b-aca0-93033fff99e7")
        Me.pnlTables.Location = New System.Drawing.Point(0, 0)
        Me.pnlTables.Name = "pnlTables"
        Me.pnlTables.Options.AllowFloating = False
        Me.pnlTables.Options.FloatOnDblClick = False
        Me.pnlTables.Options.ShowCloseButton = False
        Me.pnlTables.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlTables.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlTables.SavedIndex = 1
        Me.pnlTables.Size = New System.Drawing.Size(200, 507)
        Me.pnlTables.TabText = "Tables"
        Me.pnlTables.Text = "Tables"
        Me.pnlTables.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Me.DockPanel1_Container.Controls.Add(Me.lstTables)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 29)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(194, 475)
        Me.DockPanel1_Container.TabIndex = 0
        Me.lstTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTables.Items.AddRange(New Object() {"Medications Current", "Medications All", "Medical Conditions Current", "Medical Conditions All", "Supplements"})
        Me.lstTables.Location = New System.Drawing.Point(0, 0)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(194, 475)
        Me.lstTables.TabIndex = 0
        Me.DockPanelImageCollection.ImageStream = CType(resources.GetObject("DockPanelImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.pnlClientDetails.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pnlClientDetails.Appearance.Options.UseBackColor = True
        Me.pnlClientDetails.Controls.Add(Me.ControlContainer3)
        Me.pnlClientDetails.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.pnlClientDetails.ID = New System.Guid("9eccb1b3-4660-4748-afc0-84c52000bac6")
        Me.pnlClientDetails.ImageIndex = 3
        Me.pnlClientDetails.Location = New System.Drawing.Point(19, 142)
        Me.pnlClientDetails.Name = "pnlClientDetails"
        Me.pnlClientDetails.Options.AllowDockFill = False
        Me.pnlClientDetails.Options.AllowFloating = False
        Me.pnlClientDetails.Options.FloatOnDblClick = False
        Me.pnlClientDetails.Options.ShowCloseButton = False
        Me.pnlClientDetails.OriginalSize = New System.Drawing.Size(200, 200)
        Me.pnlClientDetails.Size = New System.Drawing.Size(200, 672)
        Me.pnlClientDetails.TabText = "Client Details"
        Me.pnlClientDetails.Text = "Client Details"
        Me.ControlContainer3.Controls.Add(Me.lstClient)
        Me.ControlContainer3.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainer3.Name = "ControlContainer3"
        Me.ControlContainer3.Size = New System.Drawing.Size(192, 645)
        Me.ControlContainer3.TabIndex = 0
        Me.lstClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstClient.Location = New System.Drawing.Point(0, 0)
        Me.lstClient.Name = "lstClient"
        Me.lstClient.Size = New System.Drawing.Size(192, 645)
        Me.lstClient.TabIndex = 0
        Me.PanelControl1.Controls.Add(Me.RichEditControl)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(219, 142)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(931, 672)
        Me.PanelControl1.TabIndex = 6
        Me.RichEditBarController1.BarItems.Add(Me.btnNewDocument)
        Me.RichEditBarController1.BarItems.Add(Me.btnOpenFile)
        Me.RichEditBarController1.BarItems.Add(Me.btnSave)
        Me.RichEditBarController1.BarItems.Add(Me.FileSaveAsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.QuickPrintItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PrintItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PrintPreviewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.UndoItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RedoItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PasteItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CopyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PasteSpecialItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontNameItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeIncreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeDecreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontBoldItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontItalicItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSuperscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSubscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextUpperCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextLowerCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ClearFormattingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleBulletedListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleNumberingListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleMultiLevelListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.DecreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.IncreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowWhitespaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowLineSpacingFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.GalleryChangeStyleItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FindItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ReplaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.GoToPageHeaderItem1)
        Me.RichEditBarController1.BarItems.Add(Me.GoToPageFooterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.GoToNextHeaderFooterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.GoToPreviousHeaderFooterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleLinkToPreviousItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleDifferentFirstPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleDifferentOddAndEvenPagesItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ClosePageHeaderFooterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetNormalSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetNarrowSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetModerateSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetWideSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowPageMarginsSetupFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetPortraitPageOrientationItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetLandscapePageOrientationItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionColumnsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionOneColumnItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionTwoColumnsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionThreeColumnsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowColumnsSetupFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertColumnBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSectionBreakNextPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSectionBreakEvenPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSectionBreakOddPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionLineNumberingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingNoneItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingContinuousItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingRestartNewPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingRestartNewSectionItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphSuppressLineNumbersItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowLineNumberingFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangePageColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertTableItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPictureItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertFloatingPictureItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertBookmarkItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertHyperlinkItem1)
        Me.RichEditBarController1.BarItems.Add(Me.EditPageHeaderItem1)
        Me.RichEditBarController1.BarItems.Add(Me.EditPageFooterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageNumberItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageCountItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertTextBoxItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSymbolItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SwitchToSimpleViewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SwitchToDraftViewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SwitchToPrintLayoutViewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowHorizontalRulerItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowVerticalRulerItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ZoomOutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ZoomInItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFloatingObjectFillColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFloatingObjectOutlineColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFloatingObjectOutlineWeightItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFloatingObjectTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectSquareTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectTightTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectThroughTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectBehindTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectInFrontOfTextWrapTypeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFloatingObjectAlignmentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectTopLeftAlignmentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectTopCenterAlignmentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectTopRightAlignmentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetFloatingObjectMiddleLeftAlignmentItem1)
    End Sub

End Class
