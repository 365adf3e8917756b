<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TasksForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TasksForm))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl()
        Me.beAddNewTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.lueClientName = New DevExpress.XtraEditors.LookUpEdit()
        Me.UcFormHeader1 = New ucFormHeader()
        Me.beCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.beSave = New DevExpress.XtraEditors.SimpleButton()
        Me.deCreateDate = New DevExpress.XtraEditors.DateEdit()
        Me.gcTasksAssigned = New DevExpress.XtraGrid.GridControl()
        Me.xpcTaskAssigned = New DevExpress.Xpo.XPCollection(Me.components)
        Me.gvTasksAssigned = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTaskGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoTaskTemplateLUE = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colThis = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTaskTemplateGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMessage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.colDateDue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUserIDs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoPractitionersCCBE = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        Me.colUserGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoPractitionerLUE = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colCompleted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoDeleteBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateCreated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAttachment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoLnkAttachment = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.repoMessageXME = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.repoDisabledBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator3 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.XpTask = New DevExpress.Xpo.XPCollection(Me.components)
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.lueClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deCreateDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deCreateDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcTasksAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xpcTaskAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTasksAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoTaskTemplateLUE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoPractitionersCCBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoPractitionerLUE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoDeleteBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoLnkAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoMessageXME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoDisabledBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpTask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.beAddNewTemplate)
        Me.lcMain.Controls.Add(Me.lueClientName)
        Me.lcMain.Controls.Add(Me.UcFormHeader1)
        Me.lcMain.Controls.Add(Me.beCancel)
        Me.lcMain.Controls.Add(Me.beSave)
        Me.lcMain.Controls.Add(Me.deCreateDate)
        Me.lcMain.Controls.Add(Me.gcTasksAssigned)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(866, 529)
        Me.lcMain.TabIndex = 0
        Me.lcMain.Text = "LayoutControl1"
        '
        'beAddNewTemplate
        '
        Me.beAddNewTemplate.Image = My.Resources.Resources.add_16
        Me.beAddNewTemplate.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.beAddNewTemplate.Location = New System.Drawing.Point(12, 495)
        Me.beAddNewTemplate.Name = "beAddNewTemplate"
        Me.beAddNewTemplate.Size = New System.Drawing.Size(224, 22)
        Me.beAddNewTemplate.StyleController = Me.lcMain
        Me.beAddNewTemplate.TabIndex = 13
        Me.beAddNewTemplate.Text = "Add new Task Template"
        '
        'lueClientName
        '
        Me.lueClientName.Location = New System.Drawing.Point(76, 56)
        Me.lueClientName.Name = "lueClientName"
        Me.lueClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lueClientName.Properties.Appearance.Options.UseFont = True
        Me.lueClientName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueClientName.Properties.NullText = ""
        Me.lueClientName.Properties.NullValuePrompt = "Select a Client"
        Me.lueClientName.Properties.NullValuePromptShowForEmptyValue = True
        Me.lueClientName.Size = New System.Drawing.Size(358, 20)
        Me.lueClientName.StyleController = Me.lcMain
        Me.lueClientName.TabIndex = 16
        '
        'UcFormHeader1
        '
        Me.UcFormHeader1.HeaderText = "Form Title"
        Me.UcFormHeader1.Location = New System.Drawing.Point(12, 12)
        Me.UcFormHeader1.Name = "UcFormHeader1"
        Me.UcFormHeader1.Size = New System.Drawing.Size(842, 28)
        Me.UcFormHeader1.TabIndex = 15
        Me.UcFormHeader1.Visible = False
        '
        'beCancel
        '
        Me.beCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.beCancel.Location = New System.Drawing.Point(732, 495)
        Me.beCancel.Name = "beCancel"
        Me.beCancel.Size = New System.Drawing.Size(122, 22)
        Me.beCancel.StyleController = Me.lcMain
        Me.beCancel.TabIndex = 14
        Me.beCancel.Text = "Cancel"
        '
        'beSave
        '
        Me.beSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.beSave.Location = New System.Drawing.Point(597, 495)
        Me.beSave.Name = "beSave"
        Me.beSave.Size = New System.Drawing.Size(121, 22)
        Me.beSave.StyleController = Me.lcMain
        Me.beSave.TabIndex = 12
        Me.beSave.Text = "Save"
        '
        'deCreateDate
        '
        Me.deCreateDate.EditValue = Nothing
        Me.deCreateDate.Location = New System.Drawing.Point(502, 48)
        Me.deCreateDate.Name = "deCreateDate"
        Me.deCreateDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.deCreateDate.Properties.Appearance.Options.UseFont = True
        Me.deCreateDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.deCreateDate.Properties.NullDate = New Date(2012, 1, 1, 10, 33, 21, 0)
        Me.deCreateDate.Properties.NullValuePrompt = "Pick the date..."
        Me.deCreateDate.Properties.NullValuePromptShowForEmptyValue = True
        Me.deCreateDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deCreateDate.Size = New System.Drawing.Size(134, 20)
        Me.deCreateDate.StyleController = Me.lcMain
        Me.deCreateDate.TabIndex = 10
        '
        'gcTasksAssigned
        '
        Me.gcTasksAssigned.DataSource = Me.xpcTaskAssigned
        Me.gcTasksAssigned.Location = New System.Drawing.Point(12, 102)
        Me.gcTasksAssigned.MainView = Me.gvTasksAssigned
        Me.gcTasksAssigned.Name = "gcTasksAssigned"
        Me.gcTasksAssigned.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoTaskTemplateLUE, Me.repoPractitionerLUE, Me.repoDeleteBE, Me.repoPractitionersCCBE, Me.repoMessageXME, Me.repoDisabledBE, Me.RepositoryItemMemoEdit1, Me.repoLnkAttachment})
        Me.gcTasksAssigned.ShowOnlyPredefinedDetails = True
        Me.gcTasksAssigned.Size = New System.Drawing.Size(842, 365)
        Me.gcTasksAssigned.TabIndex = 11
        Me.gcTasksAssigned.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTasksAssigned})
        '
        'xpcTaskAssigned
        '
        Me.xpcTaskAssigned.ObjectType = GetType(vellaLix.Data.Task)
        '
        'gvTasksAssigned
        '
        Me.gvTasksAssigned.ColumnPanelRowHeight = 32
        Me.gvTasksAssigned.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTaskGUID, Me.colThis, Me.colTaskTemplateGUID, Me.colMessage, Me.colDateDue, Me.colUserIDs, Me.colUserGUID, Me.colAttachment, Me.colCompleted, Me.colDelete, Me.colClientGUID, Me.colDateCreated})
        Me.gvTasksAssigned.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvTasksAssigned.GridControl = Me.gcTasksAssigned
        Me.gvTasksAssigned.Name = "gvTasksAssigned"
        Me.gvTasksAssigned.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvTasksAssigned.OptionsSelection.UseIndicatorForSelection = False
        Me.gvTasksAssigned.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvTasksAssigned.OptionsView.ShowGroupPanel = False
        Me.gvTasksAssigned.OptionsView.ShowIndicator = False
        Me.gvTasksAssigned.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.[Default]
        '
        'colTaskGUID
        '
        Me.colTaskGUID.FieldName = "TaskGUID"
        Me.colTaskGUID.MaxWidth = 30
        Me.colTaskGUID.MinWidth = 30
        Me.colTaskGUID.Name = "colTaskGUID"
        Me.colTaskGUID.OptionsColumn.ShowInCustomizationForm = False
        Me.colTaskGUID.Width = 24
        '
        'repoTaskTemplateLUE
        '
        Me.repoTaskTemplateLUE.AutoHeight = False
        Me.repoTaskTemplateLUE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoTaskTemplateLUE.Name = "repoTaskTemplateLUE"
        Me.repoTaskTemplateLUE.NullText = ""
        Me.repoTaskTemplateLUE.NullValuePrompt = "(Not Selected)"
        Me.repoTaskTemplateLUE.NullValuePromptShowForEmptyValue = True
        '
        'colThis
        '
        Me.colThis.FieldName = "This"
        Me.colThis.Name = "colThis"
        Me.colThis.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTaskTemplateGUID
        '
        Me.colTaskTemplateGUID.AppearanceHeader.Options.UseTextOptions = True
        Me.colTaskTemplateGUID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTaskTemplateGUID.Caption = "Task Template"
        Me.colTaskTemplateGUID.ColumnEdit = Me.repoTaskTemplateLUE
        Me.colTaskTemplateGUID.FieldName = "TaskTemplate"
        Me.colTaskTemplateGUID.Name = "colTaskTemplateGUID"
        Me.colTaskTemplateGUID.Visible = True
        Me.colTaskTemplateGUID.VisibleIndex = 0
        Me.colTaskTemplateGUID.Width = 137
        '
        'colMessage
        '
        Me.colMessage.AppearanceHeader.Options.UseTextOptions = True
        Me.colMessage.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMessage.Caption = "Message"
        Me.colMessage.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.colMessage.FieldName = "Message"
        Me.colMessage.Name = "colMessage"
        Me.colMessage.Visible = True
        Me.colMessage.VisibleIndex = 1
        Me.colMessage.Width = 220
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'colDateDue
        '
        Me.colDateDue.AppearanceCell.Options.UseTextOptions = True
        Me.colDateDue.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDateDue.AppearanceHeader.Options.UseTextOptions = True
        Me.colDateDue.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDateDue.Caption = "Date Due"
        Me.colDateDue.FieldName = "DateDue"
        Me.colDateDue.MaxWidth = 80
        Me.colDateDue.MinWidth = 80
        Me.colDateDue.Name = "colDateDue"
        Me.colDateDue.Visible = True
        Me.colDateDue.VisibleIndex = 2
        Me.colDateDue.Width = 80
        '
        'colUserIDs
        '
        Me.colUserIDs.AppearanceHeader.Options.UseTextOptions = True
        Me.colUserIDs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colUserIDs.Caption = "Users"
        Me.colUserIDs.ColumnEdit = Me.repoPractitionersCCBE
        Me.colUserIDs.FieldName = "UserIDs"
        Me.colUserIDs.Name = "colUserIDs"
        Me.colUserIDs.Visible = True
        Me.colUserIDs.VisibleIndex = 3
        Me.colUserIDs.Width = 116
        '
        'repoPractitionersCCBE
        '
        Me.repoPractitionersCCBE.AutoHeight = False
        Me.repoPractitionersCCBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoPractitionersCCBE.Name = "repoPractitionersCCBE"
        '
        'colUserGUID
        '
        Me.colUserGUID.AppearanceHeader.Options.UseTextOptions = True
        Me.colUserGUID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colUserGUID.Caption = "Created By"
        Me.colUserGUID.ColumnEdit = Me.repoPractitionerLUE
        Me.colUserGUID.FieldName = "CreatedByUserID"
        Me.colUserGUID.Name = "colUserGUID"
        Me.colUserGUID.Width = 62
        '
        'repoPractitionerLUE
        '
        Me.repoPractitionerLUE.AutoHeight = False
        Me.repoPractitionerLUE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoPractitionerLUE.Name = "repoPractitionerLUE"
        '
        'colCompleted
        '
        Me.colCompleted.AppearanceCell.Options.UseTextOptions = True
        Me.colCompleted.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCompleted.AppearanceHeader.Options.UseTextOptions = True
        Me.colCompleted.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCompleted.Caption = "Completed"
        Me.colCompleted.FieldName = "Completed"
        Me.colCompleted.MaxWidth = 50
        Me.colCompleted.MinWidth = 50
        Me.colCompleted.Name = "colCompleted"
        Me.colCompleted.Visible = True
        Me.colCompleted.VisibleIndex = 5
        Me.colCompleted.Width = 50
        '
        'colDelete
        '
        Me.colDelete.Caption = " "
        Me.colDelete.ColumnEdit = Me.repoDeleteBE
        Me.colDelete.FieldName = "DeleteButton"
        Me.colDelete.MaxWidth = 28
        Me.colDelete.MinWidth = 28
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Visible = True
        Me.colDelete.VisibleIndex = 6
        Me.colDelete.Width = 28
        '
        'repoDeleteBE
        '
        Me.repoDeleteBE.AllowFocused = False
        Me.repoDeleteBE.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.repoDeleteBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("repoDeleteBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.repoDeleteBE.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.repoDeleteBE.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.repoDeleteBE.Name = "repoDeleteBE"
        Me.repoDeleteBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colClientGUID
        '
        Me.colClientGUID.FieldName = "Client!Key"
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.OptionsColumn.ShowInCustomizationForm = False
        '
        'colDateCreated
        '
        Me.colDateCreated.FieldName = "DateCreated"
        Me.colDateCreated.Name = "colDateCreated"
        '
        'colAttachment
        '
        Me.colAttachment.AppearanceHeader.Options.UseTextOptions = True
        Me.colAttachment.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAttachment.Caption = "Attachment"
        Me.colAttachment.ColumnEdit = Me.repoLnkAttachment
        Me.colAttachment.FieldName = "FileAttachment"
        Me.colAttachment.Name = "colAttachment"
        Me.colAttachment.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colAttachment.Visible = True
        Me.colAttachment.VisibleIndex = 4
        Me.colAttachment.Width = 129
        '
        'repoLnkAttachment
        '
        Me.repoLnkAttachment.AutoHeight = False
        Me.repoLnkAttachment.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Select File", Nothing, Nothing, True)})
        Me.repoLnkAttachment.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.repoLnkAttachment.Name = "repoLnkAttachment"
        Me.repoLnkAttachment.SingleClick = True
        '
        'repoMessageXME
        '
        Me.repoMessageXME.AutoHeight = False
        Me.repoMessageXME.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoMessageXME.Name = "repoMessageXME"
        '
        'repoDisabledBE
        '
        Me.repoDisabledBE.AutoHeight = False
        Me.repoDisabledBE.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        ToolTipTitleItem1.Text = "Temporarily Disabled "
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "This command is not available at this time."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.repoDisabledBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.BuiltInGlyph, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, SuperToolTip1, True)})
        Me.repoDisabledBE.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.repoDisabledBE.Name = "repoDisabledBE"
        Me.repoDisabledBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.deCreateDate
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(372, 36)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(256, 25)
        Me.LayoutControlItem1.Text = "Last Appointment Date:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(114, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.SimpleSeparator1, Me.EmptySpaceItem4, Me.EmptySpaceItem3, Me.LayoutControlItem4, Me.EmptySpaceItem5, Me.SimpleSeparator3, Me.EmptySpaceItem6, Me.LayoutControlItem6, Me.EmptySpaceItem7, Me.LayoutControlItem7, Me.SimpleSeparator2, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem8, Me.EmptySpaceItem1, Me.EmptySpaceItem8})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(866, 529)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 68)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(846, 10)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 78)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(846, 2)
        Me.SimpleSeparator1.Text = "SimpleSeparator1"
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 80)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(846, 10)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(228, 483)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(357, 26)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.beSave
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(585, 483)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(125, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 459)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(846, 10)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator3
        '
        Me.SimpleSeparator3.AllowHotTrack = False
        Me.SimpleSeparator3.CustomizationFormText = "SimpleSeparator3"
        Me.SimpleSeparator3.Location = New System.Drawing.Point(0, 469)
        Me.SimpleSeparator3.Name = "SimpleSeparator3"
        Me.SimpleSeparator3.Size = New System.Drawing.Size(846, 2)
        Me.SimpleSeparator3.Text = "SimpleSeparator3"
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 471)
        Me.EmptySpaceItem6.MaxSize = New System.Drawing.Size(0, 12)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(10, 12)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(846, 12)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.beCancel
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(720, 483)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(126, 26)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(710, 483)
        Me.EmptySpaceItem7.MaxSize = New System.Drawing.Size(10, 0)
        Me.EmptySpaceItem7.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(10, 26)
        Me.EmptySpaceItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.UcFormHeader1
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(846, 32)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.CustomizationFormText = "SimpleSeparator2"
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 32)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(846, 2)
        Me.SimpleSeparator2.Text = "SimpleSeparator2"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lueClientName
        Me.LayoutControlItem2.CustomizationFormText = "Client Name:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 44)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(426, 24)
        Me.LayoutControlItem2.Text = "Client Name:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(61, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.gcTasksAssigned
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 90)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(846, 369)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.beAddNewTemplate
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 483)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(228, 26)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(426, 44)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(420, 24)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 34)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(846, 10)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'XpTask
        '
        Me.XpTask.ObjectType = GetType(vellaLix.Data.TaskTemplate)
        '
        'TasksForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 529)
        Me.Controls.Add(Me.lcMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TasksForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tasks Form"
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.lueClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deCreateDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deCreateDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTasksAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xpcTaskAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTasksAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoTaskTemplateLUE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoPractitionersCCBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoPractitionerLUE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDeleteBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoLnkAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoMessageXME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDisabledBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XpTask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ddInvoiceID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents gcTasksAssigned As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTasksAssigned As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents deCreateDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents beSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator3 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents beCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents xpcTaskAssigned As DevExpress.Xpo.XPCollection
    Friend WithEvents colTaskGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThis As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTaskTemplateGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMessage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateDue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUserGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCompleted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents UcFormHeader1 As ucFormHeader
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents repoTaskLUE As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repoPractitionerLUE As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents lueClientName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoDeleteBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents beAddNewTemplate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colUserIDs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoPractitionersCCBE As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents repoMessageXME As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents repoDisabledBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateCreated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents repoTaskTemplateLUE As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents XpTask As DevExpress.Xpo.XPCollection
    Friend WithEvents colAttachment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoLnkAttachment As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
End Class
