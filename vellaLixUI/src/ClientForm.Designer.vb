<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientForm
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientForm))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.ClientBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.baritmClient = New DevExpress.XtraBars.BarEditItem()
        Me.ddClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FirstNameLastNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastNameFirstNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.barbtnitmGo = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmNew = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubItemDocumentPrint = New DevExpress.XtraBars.BarSubItem()
        Me.barbtnitmDoctorLetter = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmMealPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmActionPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmApptReminderLetter = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmIntroLetter = New DevExpress.XtraBars.BarButtonItem()
        Me.barsubitmCustomise = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.barbtnitmSave = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmAuditLog = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmSpellCheck = New DevExpress.XtraBars.BarButtonItem()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barbtnitmResetClient = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmResetConsult = New DevExpress.XtraBars.BarButtonItem()
        Me.barchkitmFirstLast = New DevExpress.XtraBars.BarCheckItem()
        Me.barchkitmLastFirst = New DevExpress.XtraBars.BarCheckItem()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.popNameOrder = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup()
        Me.chkCheckAsYouType = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.barbtnItmPrintHistory = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmPrintConsultations = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmPrintClientDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGenogram = New DevExpress.XtraBars.BarButtonItem()
        Me.pgeClients = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.pgegrpClients = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.pgegrpPrint = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgRelationship = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SnippetsLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popNameOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnippetsLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClientBindingSource
        '
        Me.ClientBindingSource.DataMember = "Client"
        '
        'PanelControl2
        '
        resources.ApplyResources(Me.PanelControl2, "PanelControl2")
        Me.PanelControl2.Name = "PanelControl2"
        '
        'baritmClient
        '
        Me.baritmClient.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.baritmClient.Edit = Me.ddClient
        Me.baritmClient.EditHeight = 40
        Me.baritmClient.Id = 1
        Me.baritmClient.ItemAppearance.Normal.Font = CType(resources.GetObject("baritmClient.ItemAppearance.Normal.Font"), System.Drawing.Font)
        Me.baritmClient.ItemAppearance.Normal.Options.UseFont = True
        Me.baritmClient.Name = "baritmClient"
        Me.baritmClient.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.baritmClient, "baritmClient")
        '
        'ddClient
        '
        Me.ddClient.Appearance.BackColor = CType(resources.GetObject("ddClient.Appearance.BackColor"), System.Drawing.Color)
        Me.ddClient.Appearance.Font = CType(resources.GetObject("ddClient.Appearance.Font"), System.Drawing.Font)
        Me.ddClient.Appearance.ForeColor = CType(resources.GetObject("ddClient.Appearance.ForeColor"), System.Drawing.Color)
        Me.ddClient.Appearance.Options.UseBackColor = True
        Me.ddClient.Appearance.Options.UseFont = True
        Me.ddClient.Appearance.Options.UseForeColor = True
        Me.ddClient.AppearanceDropDown.Font = CType(resources.GetObject("ddClient.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.ddClient.AppearanceDropDown.Options.UseFont = True
        resources.ApplyResources(Me.ddClient, "ddClient")
        Me.ddClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ddClient.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ddClient.Buttons1"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("ddClient.Buttons2"), CType(resources.GetObject("ddClient.Buttons3"), Integer), CType(resources.GetObject("ddClient.Buttons4"), Boolean), CType(resources.GetObject("ddClient.Buttons5"), Boolean), CType(resources.GetObject("ddClient.Buttons6"), Boolean), CType(resources.GetObject("ddClient.Buttons7"), DevExpress.XtraEditors.ImageLocation), Global.vellaLix.UI.My.Resources.Resources.reload_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, resources.GetString("ddClient.Buttons8"), resources.GetObject("ddClient.Buttons9"), CType(resources.GetObject("ddClient.Buttons10"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("ddClient.Buttons11"), Boolean))})
        Me.ddClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("ddClient.Columns"), resources.GetString("ddClient.Columns1"), CType(resources.GetObject("ddClient.Columns2"), Integer), CType(resources.GetObject("ddClient.Columns3"), DevExpress.Utils.FormatType), resources.GetString("ddClient.Columns4"), CType(resources.GetObject("ddClient.Columns5"), Boolean), CType(resources.GetObject("ddClient.Columns6"), DevExpress.Utils.HorzAlignment)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("ddClient.Columns7"), resources.GetString("ddClient.Columns8"), CType(resources.GetObject("ddClient.Columns9"), Integer), CType(resources.GetObject("ddClient.Columns10"), DevExpress.Utils.FormatType), resources.GetString("ddClient.Columns11"), CType(resources.GetObject("ddClient.Columns12"), Boolean), CType(resources.GetObject("ddClient.Columns13"), DevExpress.Utils.HorzAlignment)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("ddClient.Columns14"), resources.GetString("ddClient.Columns15"), CType(resources.GetObject("ddClient.Columns16"), Integer), CType(resources.GetObject("ddClient.Columns17"), DevExpress.Utils.FormatType), resources.GetString("ddClient.Columns18"), CType(resources.GetObject("ddClient.Columns19"), Boolean), CType(resources.GetObject("ddClient.Columns20"), DevExpress.Utils.HorzAlignment)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("ddClient.Columns21"), resources.GetString("ddClient.Columns22"), CType(resources.GetObject("ddClient.Columns23"), Integer), CType(resources.GetObject("ddClient.Columns24"), DevExpress.Utils.FormatType), resources.GetString("ddClient.Columns25"), CType(resources.GetObject("ddClient.Columns26"), Boolean), CType(resources.GetObject("ddClient.Columns27"), DevExpress.Utils.HorzAlignment)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("ddClient.Columns28"), resources.GetString("ddClient.Columns29"), CType(resources.GetObject("ddClient.Columns30"), Integer), CType(resources.GetObject("ddClient.Columns31"), DevExpress.Utils.FormatType), resources.GetString("ddClient.Columns32"), CType(resources.GetObject("ddClient.Columns33"), Boolean), CType(resources.GetObject("ddClient.Columns34"), DevExpress.Utils.HorzAlignment)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("ddClient.Columns35"), resources.GetString("ddClient.Columns36"), CType(resources.GetObject("ddClient.Columns37"), Integer), CType(resources.GetObject("ddClient.Columns38"), DevExpress.Utils.FormatType), resources.GetString("ddClient.Columns39"), CType(resources.GetObject("ddClient.Columns40"), Boolean), CType(resources.GetObject("ddClient.Columns41"), DevExpress.Utils.HorzAlignment))})
        Me.ddClient.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ddClient.DataSource = Me.ClientBindingSource
        Me.ddClient.DisplayMember = "ClientFirstLastName"
        Me.ddClient.Name = "ddClient"
        Me.ddClient.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.DoubleClick
        Me.ddClient.ShowHeader = False
        Me.ddClient.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ddClient.ValueMember = "ClientGUID"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstNameLastNameToolStripMenuItem, Me.LastNameFirstNameToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'FirstNameLastNameToolStripMenuItem
        '
        Me.FirstNameLastNameToolStripMenuItem.Name = "FirstNameLastNameToolStripMenuItem"
        resources.ApplyResources(Me.FirstNameLastNameToolStripMenuItem, "FirstNameLastNameToolStripMenuItem")
        '
        'LastNameFirstNameToolStripMenuItem
        '
        Me.LastNameFirstNameToolStripMenuItem.Name = "LastNameFirstNameToolStripMenuItem"
        resources.ApplyResources(Me.LastNameFirstNameToolStripMenuItem, "LastNameFirstNameToolStripMenuItem")
        '
        'barbtnitmGo
        '
        resources.ApplyResources(Me.barbtnitmGo, "barbtnitmGo")
        Me.barbtnitmGo.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmGo.Glyph = Global.vellaLix.UI.My.Resources.Resources.next_16
        Me.barbtnitmGo.Id = 2
        Me.barbtnitmGo.LargeGlyph = Global.vellaLix.UI.My.Resources.Resources.next_32
        Me.barbtnitmGo.Name = "barbtnitmGo"
        Me.barbtnitmGo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'barbtnitmNew
        '
        resources.ApplyResources(Me.barbtnitmNew, "barbtnitmNew")
        Me.barbtnitmNew.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmNew.Glyph = Global.vellaLix.UI.My.Resources.Resources.administrator_add_24
        Me.barbtnitmNew.Id = 4
        Me.barbtnitmNew.LargeGlyph = Global.vellaLix.UI.My.Resources.Resources.administrator_add_32
        Me.barbtnitmNew.Name = "barbtnitmNew"
        '
        'barbtnitmDelete
        '
        resources.ApplyResources(Me.barbtnitmDelete, "barbtnitmDelete")
        Me.barbtnitmDelete.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmDelete.Glyph = Global.vellaLix.UI.My.Resources.Resources.administrator_delete_24
        Me.barbtnitmDelete.Id = 6
        Me.barbtnitmDelete.Name = "barbtnitmDelete"
        '
        'barSubItemDocumentPrint
        '
        resources.ApplyResources(Me.barSubItemDocumentPrint, "barSubItemDocumentPrint")
        Me.barSubItemDocumentPrint.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barSubItemDocumentPrint.Glyph = Global.vellaLix.UI.My.Resources.Resources.document_write_24
        Me.barSubItemDocumentPrint.Id = 13
        Me.barSubItemDocumentPrint.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmDoctorLetter), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmMealPlan), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmActionPlan), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmApptReminderLetter), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmIntroLetter)})
        Me.barSubItemDocumentPrint.Name = "barSubItemDocumentPrint"
        '
        'barbtnitmDoctorLetter
        '
        resources.ApplyResources(Me.barbtnitmDoctorLetter, "barbtnitmDoctorLetter")
        Me.barbtnitmDoctorLetter.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmDoctorLetter.Glyph = Global.vellaLix.UI.My.Resources.Resources.nurse_write_16
        Me.barbtnitmDoctorLetter.Id = 15
        Me.barbtnitmDoctorLetter.Name = "barbtnitmDoctorLetter"
        '
        'barbtnitmMealPlan
        '
        resources.ApplyResources(Me.barbtnitmMealPlan, "barbtnitmMealPlan")
        Me.barbtnitmMealPlan.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmMealPlan.Glyph = Global.vellaLix.UI.My.Resources.Resources.black_folder_16
        Me.barbtnitmMealPlan.Id = 16
        Me.barbtnitmMealPlan.Name = "barbtnitmMealPlan"
        '
        'barbtnitmActionPlan
        '
        resources.ApplyResources(Me.barbtnitmActionPlan, "barbtnitmActionPlan")
        Me.barbtnitmActionPlan.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmActionPlan.Glyph = Global.vellaLix.UI.My.Resources.Resources.folder_next_16
        Me.barbtnitmActionPlan.Id = 17
        Me.barbtnitmActionPlan.Name = "barbtnitmActionPlan"
        '
        'barbtnitmApptReminderLetter
        '
        resources.ApplyResources(Me.barbtnitmApptReminderLetter, "barbtnitmApptReminderLetter")
        Me.barbtnitmApptReminderLetter.Glyph = Global.vellaLix.UI.My.Resources.Resources.time_frame_16
        Me.barbtnitmApptReminderLetter.Id = 18
        Me.barbtnitmApptReminderLetter.Name = "barbtnitmApptReminderLetter"
        '
        'barbtnitmIntroLetter
        '
        resources.ApplyResources(Me.barbtnitmIntroLetter, "barbtnitmIntroLetter")
        Me.barbtnitmIntroLetter.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmIntroLetter.Glyph = Global.vellaLix.UI.My.Resources.Resources.conciliation_16
        Me.barbtnitmIntroLetter.Id = 14
        Me.barbtnitmIntroLetter.Name = "barbtnitmIntroLetter"
        '
        'barsubitmCustomise
        '
        resources.ApplyResources(Me.barsubitmCustomise, "barsubitmCustomise")
        Me.barsubitmCustomise.Glyph = Global.vellaLix.UI.My.Resources.Resources.fix_config_24
        Me.barsubitmCustomise.Id = 26
        Me.barsubitmCustomise.Name = "barsubitmCustomise"
        Me.barsubitmCustomise.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'barbtnitmSave
        '
        resources.ApplyResources(Me.barbtnitmSave, "barbtnitmSave")
        Me.barbtnitmSave.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmSave.Glyph = Global.vellaLix.UI.My.Resources.Resources.diskette_24
        Me.barbtnitmSave.Id = 5
        Me.barbtnitmSave.LargeGlyph = Global.vellaLix.UI.My.Resources.Resources.diskette_32
        Me.barbtnitmSave.Name = "barbtnitmSave"
        Me.barbtnitmSave.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'barbtnitmAuditLog
        '
        resources.ApplyResources(Me.barbtnitmAuditLog, "barbtnitmAuditLog")
        Me.barbtnitmAuditLog.Glyph = Global.vellaLix.UI.My.Resources.Resources.accounting_24
        Me.barbtnitmAuditLog.Id = 27
        Me.barbtnitmAuditLog.Name = "barbtnitmAuditLog"
        '
        'barbtnitmSpellCheck
        '
        resources.ApplyResources(Me.barbtnitmSpellCheck, "barbtnitmSpellCheck")
        Me.barbtnitmSpellCheck.Glyph = Global.vellaLix.UI.My.Resources.Resources.spell_check16
        Me.barbtnitmSpellCheck.Id = 28
        Me.barbtnitmSpellCheck.Name = "barbtnitmSpellCheck"
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'barbtnitmResetClient
        '
        resources.ApplyResources(Me.barbtnitmResetClient, "barbtnitmResetClient")
        Me.barbtnitmResetClient.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmResetClient.Id = 11
        Me.barbtnitmResetClient.Name = "barbtnitmResetClient"
        '
        'barbtnitmResetConsult
        '
        resources.ApplyResources(Me.barbtnitmResetConsult, "barbtnitmResetConsult")
        Me.barbtnitmResetConsult.CategoryGuid = New System.Guid("dd72c674-4d76-416c-96b6-d925dbedde84")
        Me.barbtnitmResetConsult.Id = 12
        Me.barbtnitmResetConsult.Name = "barbtnitmResetConsult"
        Me.barbtnitmResetConsult.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barchkitmFirstLast
        '
        resources.ApplyResources(Me.barchkitmFirstLast, "barchkitmFirstLast")
        Me.barchkitmFirstLast.Id = 29
        Me.barchkitmFirstLast.Name = "barchkitmFirstLast"
        '
        'barchkitmLastFirst
        '
        resources.ApplyResources(Me.barchkitmLastFirst, "barchkitmLastFirst")
        Me.barchkitmLastFirst.Id = 30
        Me.barchkitmLastFirst.Name = "barchkitmLastFirst"
        '
        'ToolTipController1
        '
        Me.ToolTipController1.Appearance.BackColor = CType(resources.GetObject("ToolTipController1.Appearance.BackColor"), System.Drawing.Color)
        Me.ToolTipController1.Appearance.BackColor2 = CType(resources.GetObject("ToolTipController1.Appearance.BackColor2"), System.Drawing.Color)
        Me.ToolTipController1.Appearance.Options.UseBackColor = True
        Me.ToolTipController1.InitialDelay = 5
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'popNameOrder
        '
        Me.popNameOrder.ItemLinks.Add(Me.barchkitmFirstLast)
        Me.popNameOrder.ItemLinks.Add(Me.barchkitmLastFirst)
        Me.popNameOrder.Name = "popNameOrder"
        Me.popNameOrder.Ribbon = Me.RibbonControl1
        '
        'RibbonControl1
        '
        resources.ApplyResources(Me.RibbonControl1, "RibbonControl1")
        Me.RibbonControl1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {CType(resources.GetObject("RibbonControl1.Categories"), DevExpress.XtraBars.BarManagerCategory)})
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.baritmClient, Me.barbtnitmGo, Me.barbtnitmNew, Me.barbtnitmSave, Me.barbtnitmDelete, Me.barbtnitmResetClient, Me.barbtnitmResetConsult, Me.barSubItemDocumentPrint, Me.barbtnitmIntroLetter, Me.barbtnitmDoctorLetter, Me.barbtnitmMealPlan, Me.barbtnitmActionPlan, Me.barbtnitmApptReminderLetter, Me.barsubitmCustomise, Me.barbtnitmAuditLog, Me.barbtnitmSpellCheck, Me.barchkitmFirstLast, Me.barchkitmLastFirst, Me.BarButtonGroup1, Me.chkCheckAsYouType, Me.barbtnItmPrintHistory, Me.barbtnitmPrintConsultations, Me.barbtnitmPrintClientDetails, Me.bbiGenogram})
        Me.RibbonControl1.MaxItemId = 13
        Me.RibbonControl1.MdiMergeStyle = DevExpress.XtraBars.Ribbon.RibbonMdiMergeStyle.Always
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.pgeClients})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddClient, Me.SnippetsLookUpEdit, Me.RepositoryItemCheckEdit1})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        '
        'BarButtonGroup1
        '
        resources.ApplyResources(Me.BarButtonGroup1, "BarButtonGroup1")
        Me.BarButtonGroup1.Id = 0
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'chkCheckAsYouType
        '
        resources.ApplyResources(Me.chkCheckAsYouType, "chkCheckAsYouType")
        Me.chkCheckAsYouType.Edit = Me.RepositoryItemCheckEdit1
        Me.chkCheckAsYouType.EditValue = False
        Me.chkCheckAsYouType.Id = 5
        Me.chkCheckAsYouType.Name = "chkCheckAsYouType"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.Appearance.BackColor = CType(resources.GetObject("RepositoryItemCheckEdit1.Appearance.BackColor"), System.Drawing.Color)
        Me.RepositoryItemCheckEdit1.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'barbtnItmPrintHistory
        '
        resources.ApplyResources(Me.barbtnItmPrintHistory, "barbtnItmPrintHistory")
        Me.barbtnItmPrintHistory.Glyph = Global.vellaLix.UI.My.Resources.Resources.history_161
        Me.barbtnItmPrintHistory.Id = 6
        Me.barbtnItmPrintHistory.Name = "barbtnItmPrintHistory"
        '
        'barbtnitmPrintConsultations
        '
        resources.ApplyResources(Me.barbtnitmPrintConsultations, "barbtnitmPrintConsultations")
        Me.barbtnitmPrintConsultations.Glyph = Global.vellaLix.UI.My.Resources.Resources.calendar_fav_16
        Me.barbtnitmPrintConsultations.Id = 7
        Me.barbtnitmPrintConsultations.Name = "barbtnitmPrintConsultations"
        '
        'barbtnitmPrintClientDetails
        '
        resources.ApplyResources(Me.barbtnitmPrintClientDetails, "barbtnitmPrintClientDetails")
        Me.barbtnitmPrintClientDetails.Glyph = Global.vellaLix.UI.My.Resources.Resources.printer_16
        Me.barbtnitmPrintClientDetails.Id = 8
        Me.barbtnitmPrintClientDetails.Name = "barbtnitmPrintClientDetails"
        '
        'bbiGenogram
        '
        resources.ApplyResources(Me.bbiGenogram, "bbiGenogram")
        Me.bbiGenogram.Glyph = Global.vellaLix.UI.My.Resources.Resources.FamilyShow
        Me.bbiGenogram.Id = 12
        Me.bbiGenogram.LargeGlyph = Global.vellaLix.UI.My.Resources.Resources.FamilyShow
        Me.bbiGenogram.Name = "bbiGenogram"
        Me.bbiGenogram.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'pgeClients
        '
        Me.pgeClients.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgegrpClients, Me.pgegrpPrint, Me.rpgRelationship})
        Me.pgeClients.Name = "pgeClients"
        resources.ApplyResources(Me.pgeClients, "pgeClients")
        '
        'pgegrpClients
        '
        Me.pgegrpClients.ItemLinks.Add(Me.baritmClient)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmGo, True)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmSave, True)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmNew, True)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmSpellCheck, True)
        Me.pgegrpClients.ItemLinks.Add(Me.chkCheckAsYouType)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmDelete)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmAuditLog)
        Me.pgegrpClients.ItemLinks.Add(Me.barsubitmCustomise)
        Me.pgegrpClients.ItemLinks.Add(Me.barSubItemDocumentPrint)
        Me.pgegrpClients.MergeOrder = 1
        Me.pgegrpClients.Name = "pgegrpClients"
        resources.ApplyResources(Me.pgegrpClients, "pgegrpClients")
        '
        'pgegrpPrint
        '
        Me.pgegrpPrint.ItemLinks.Add(Me.barbtnitmPrintClientDetails)
        Me.pgegrpPrint.ItemLinks.Add(Me.barbtnItmPrintHistory)
        Me.pgegrpPrint.ItemLinks.Add(Me.barbtnitmPrintConsultations)
        Me.pgegrpPrint.MergeOrder = 2
        Me.pgegrpPrint.Name = "pgegrpPrint"
        resources.ApplyResources(Me.pgegrpPrint, "pgegrpPrint")
        '
        'rpgRelationship
        '
        Me.rpgRelationship.ItemLinks.Add(Me.bbiGenogram)
        Me.rpgRelationship.MergeOrder = 3
        Me.rpgRelationship.Name = "rpgRelationship"
        resources.ApplyResources(Me.rpgRelationship, "rpgRelationship")
        '
        'SnippetsLookUpEdit
        '
        resources.ApplyResources(Me.SnippetsLookUpEdit, "SnippetsLookUpEdit")
        Me.SnippetsLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("SnippetsLookUpEdit.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.SnippetsLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("SnippetsLookUpEdit.Columns"), resources.GetString("SnippetsLookUpEdit.Columns1"), CType(resources.GetObject("SnippetsLookUpEdit.Columns2"), Integer), CType(resources.GetObject("SnippetsLookUpEdit.Columns3"), DevExpress.Utils.FormatType), resources.GetString("SnippetsLookUpEdit.Columns4"), CType(resources.GetObject("SnippetsLookUpEdit.Columns5"), Boolean), CType(resources.GetObject("SnippetsLookUpEdit.Columns6"), DevExpress.Utils.HorzAlignment)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("SnippetsLookUpEdit.Columns7"), CType(resources.GetObject("SnippetsLookUpEdit.Columns8"), Integer), resources.GetString("SnippetsLookUpEdit.Columns9")), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("SnippetsLookUpEdit.Columns10"), resources.GetString("SnippetsLookUpEdit.Columns11"), CType(resources.GetObject("SnippetsLookUpEdit.Columns12"), Integer), CType(resources.GetObject("SnippetsLookUpEdit.Columns13"), DevExpress.Utils.FormatType), resources.GetString("SnippetsLookUpEdit.Columns14"), CType(resources.GetObject("SnippetsLookUpEdit.Columns15"), Boolean), CType(resources.GetObject("SnippetsLookUpEdit.Columns16"), DevExpress.Utils.HorzAlignment))})
        Me.SnippetsLookUpEdit.Name = "SnippetsLookUpEdit"
        '
        'ClientForm
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.RibbonControl1)
        Me.DoubleBuffered = True
        Me.Name = "ClientForm"
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popNameOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnippetsLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClientBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents baritmClient As DevExpress.XtraBars.BarEditItem
    Friend WithEvents barbtnitmGo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents barbtnitmResetClient As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmResetConsult As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSubItemDocumentPrint As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barbtnitmIntroLetter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmDoctorLetter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmMealPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmActionPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController

    Friend WithEvents barbtnitmApptReminderLetter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barsubitmCustomise As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmAuditLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmSpellCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barchkitmFirstLast As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barchkitmLastFirst As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents popNameOrder As DevExpress.XtraBars.PopupMenu
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FirstNameLastNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastNameFirstNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ddClient As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents pgeClients As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pgegrpClients As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents SnippetsLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents chkCheckAsYouType As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents barbtnItmPrintHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmPrintConsultations As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmPrintClientDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pgegrpPrint As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiGenogram As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgRelationship As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
