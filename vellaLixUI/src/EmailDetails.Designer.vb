<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailDetails))
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.txtSubject = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.teReferrerEmail = New DevExpress.XtraEditors.TextEdit()
        Me.hleAttachFiles = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.gcAttachments = New DevExpress.XtraGrid.GridControl()
        Me.gvAttachments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIcon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoIconBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colFilename = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoFilenameBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSize = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoRemoveBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repoDisabledRemoveBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repoReadOnlyTE = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.ceSendToReferrer = New DevExpress.XtraEditors.CheckEdit()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.txtOtherRecipients = New DevExpress.XtraEditors.MemoEdit()
        Me.txtMessageBody = New DevExpress.XtraEditors.MemoEdit()
        Me.rgrpAttachment = New DevExpress.XtraEditors.RadioGroup()
        Me.chkSendToClient = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroupAttachment = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroupMessageBody = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItemReferrerEmail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItemSendToReferrer = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgAttachments = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.teReferrerEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleAttachFiles.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoIconBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoFilenameBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoRemoveBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoDisabledRemoveBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoReadOnlyTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceSendToReferrer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOtherRecipients.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMessageBody.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpAttachment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendToClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupMessageBody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemReferrerEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemSendToReferrer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(24, 156)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(516, 20)
        Me.txtSubject.StyleController = Me.LayoutControl1
        Me.txtSubject.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.teReferrerEmail)
        Me.LayoutControl1.Controls.Add(Me.hleAttachFiles)
        Me.LayoutControl1.Controls.Add(Me.gcAttachments)
        Me.LayoutControl1.Controls.Add(Me.txtSubject)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.ceSendToReferrer)
        Me.LayoutControl1.Controls.Add(Me.btnOK)
        Me.LayoutControl1.Controls.Add(Me.txtOtherRecipients)
        Me.LayoutControl1.Controls.Add(Me.txtMessageBody)
        Me.LayoutControl1.Controls.Add(Me.rgrpAttachment)
        Me.LayoutControl1.Controls.Add(Me.chkSendToClient)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(564, 562)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'teReferrerEmail
        '
        Me.teReferrerEmail.EditValue = ""
        Me.teReferrerEmail.Location = New System.Drawing.Point(45, 89)
        Me.teReferrerEmail.Name = "teReferrerEmail"
        Me.teReferrerEmail.Properties.NullValuePrompt = "Enter Referrer's E-mail here..."
        Me.teReferrerEmail.Properties.NullValuePromptShowForEmptyValue = True
        Me.teReferrerEmail.Size = New System.Drawing.Size(268, 20)
        Me.teReferrerEmail.StyleController = Me.LayoutControl1
        Me.teReferrerEmail.TabIndex = 8
        '
        'hleAttachFiles
        '
        Me.hleAttachFiles.EditValue = "Attach files"
        Me.hleAttachFiles.Location = New System.Drawing.Point(24, 180)
        Me.hleAttachFiles.Name = "hleAttachFiles"
        Me.hleAttachFiles.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleAttachFiles.Properties.Appearance.Options.UseBackColor = True
        Me.hleAttachFiles.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleAttachFiles.Size = New System.Drawing.Size(516, 18)
        Me.hleAttachFiles.StyleController = Me.LayoutControl1
        Me.hleAttachFiles.TabIndex = 7
        '
        'gcAttachments
        '
        Me.gcAttachments.Location = New System.Drawing.Point(24, 245)
        Me.gcAttachments.MainView = Me.gvAttachments
        Me.gcAttachments.Name = "gcAttachments"
        Me.gcAttachments.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoFilenameBE, Me.repoIconBE, Me.repoRemoveBE, Me.repoDisabledRemoveBE, Me.repoReadOnlyTE})
        Me.gcAttachments.Size = New System.Drawing.Size(516, 92)
        Me.gcAttachments.TabIndex = 6
        Me.gcAttachments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAttachments})
        '
        'gvAttachments
        '
        Me.gvAttachments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIcon, Me.colFilename, Me.colSize, Me.colDelete})
        Me.gvAttachments.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAttachments.GridControl = Me.gcAttachments
        Me.gvAttachments.Name = "gvAttachments"
        Me.gvAttachments.NewItemRowText = "Click here to add an attachment..."
        Me.gvAttachments.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAttachments.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvAttachments.OptionsView.ShowGroupPanel = False
        Me.gvAttachments.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAttachments.OptionsView.ShowIndicator = False
        Me.gvAttachments.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'colIcon
        '
        Me.colIcon.AppearanceCell.Options.UseImage = True
        Me.colIcon.AppearanceCell.Options.UseTextOptions = True
        Me.colIcon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIcon.AppearanceHeader.Options.UseTextOptions = True
        Me.colIcon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIcon.Caption = " "
        Me.colIcon.ColumnEdit = Me.repoIconBE
        Me.colIcon.FieldName = "Icon"
        Me.colIcon.MaxWidth = 27
        Me.colIcon.MinWidth = 27
        Me.colIcon.Name = "colIcon"
        Me.colIcon.OptionsColumn.AllowEdit = False
        Me.colIcon.OptionsColumn.ReadOnly = True
        Me.colIcon.Visible = True
        Me.colIcon.VisibleIndex = 0
        Me.colIcon.Width = 27
        '
        'repoIconBE
        '
        Me.repoIconBE.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        SerializableAppearanceObject16.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject16.Options.UseBackColor = True
        Me.repoIconBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleLeft, CType(resources.GetObject("repoIconBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject16, "", Nothing, Nothing, True)})
        Me.repoIconBE.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.repoIconBE.Name = "repoIconBE"
        Me.repoIconBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colFilename
        '
        Me.colFilename.AppearanceHeader.Options.UseTextOptions = True
        Me.colFilename.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFilename.Caption = "Filename"
        Me.colFilename.ColumnEdit = Me.repoFilenameBE
        Me.colFilename.FieldName = "FileName"
        Me.colFilename.Name = "colFilename"
        Me.colFilename.Visible = True
        Me.colFilename.VisibleIndex = 1
        Me.colFilename.Width = 364
        '
        'repoFilenameBE
        '
        Me.repoFilenameBE.AutoHeight = False
        Me.repoFilenameBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Browse...", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.vellaLix.UI.My.Resources.Resources.Search16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject15, "", Nothing, Nothing, True)})
        Me.repoFilenameBE.Name = "repoFilenameBE"
        '
        'colSize
        '
        Me.colSize.AppearanceCell.Options.UseTextOptions = True
        Me.colSize.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSize.AppearanceHeader.Options.UseTextOptions = True
        Me.colSize.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSize.Caption = "File Size"
        Me.colSize.FieldName = "FileSize"
        Me.colSize.Name = "colSize"
        Me.colSize.OptionsColumn.AllowEdit = False
        Me.colSize.OptionsColumn.ReadOnly = True
        Me.colSize.Visible = True
        Me.colSize.VisibleIndex = 2
        Me.colSize.Width = 62
        '
        'colDelete
        '
        Me.colDelete.AppearanceCell.Options.UseTextOptions = True
        Me.colDelete.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDelete.AppearanceHeader.Options.UseTextOptions = True
        Me.colDelete.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDelete.Caption = " "
        Me.colDelete.ColumnEdit = Me.repoRemoveBE
        Me.colDelete.FieldName = "FileName"
        Me.colDelete.MaxWidth = 27
        Me.colDelete.MinWidth = 27
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Visible = True
        Me.colDelete.VisibleIndex = 3
        Me.colDelete.Width = 27
        '
        'repoRemoveBE
        '
        Me.repoRemoveBE.AutoHeight = False
        Me.repoRemoveBE.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        SerializableAppearanceObject13.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject13.Options.UseBackColor = True
        Me.repoRemoveBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleLeft, CType(resources.GetObject("repoRemoveBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, "", Nothing, Nothing, True)})
        Me.repoRemoveBE.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.repoRemoveBE.Name = "repoRemoveBE"
        Me.repoRemoveBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repoDisabledRemoveBE
        '
        Me.repoDisabledRemoveBE.AutoHeight = False
        Me.repoDisabledRemoveBE.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        SerializableAppearanceObject14.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject14.Options.UseBackColor = True
        Me.repoDisabledRemoveBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleLeft, CType(resources.GetObject("repoDisabledRemoveBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject14, "", Nothing, Nothing, True)})
        Me.repoDisabledRemoveBE.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repoDisabledRemoveBE.Name = "repoDisabledRemoveBE"
        Me.repoDisabledRemoveBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repoReadOnlyTE
        '
        Me.repoReadOnlyTE.AutoHeight = False
        Me.repoReadOnlyTE.Name = "repoReadOnlyTE"
        Me.repoReadOnlyTE.ReadOnly = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(285, 528)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(267, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'ceSendToReferrer
        '
        Me.ceSendToReferrer.Location = New System.Drawing.Point(24, 66)
        Me.ceSendToReferrer.Name = "ceSendToReferrer"
        Me.ceSendToReferrer.Properties.Caption = "Send to Referrer"
        Me.ceSendToReferrer.Size = New System.Drawing.Size(289, 19)
        Me.ceSendToReferrer.StyleController = Me.LayoutControl1
        Me.ceSendToReferrer.TabIndex = 9
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(12, 528)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(269, 22)
        Me.btnOK.StyleController = Me.LayoutControl1
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        '
        'txtOtherRecipients
        '
        Me.txtOtherRecipients.Location = New System.Drawing.Point(328, 59)
        Me.txtOtherRecipients.Name = "txtOtherRecipients"
        Me.txtOtherRecipients.Size = New System.Drawing.Size(212, 50)
        Me.txtOtherRecipients.StyleController = Me.LayoutControl1
        Me.txtOtherRecipients.TabIndex = 2
        '
        'txtMessageBody
        '
        Me.txtMessageBody.Location = New System.Drawing.Point(24, 384)
        Me.txtMessageBody.Name = "txtMessageBody"
        Me.txtMessageBody.Size = New System.Drawing.Size(516, 56)
        Me.txtMessageBody.StyleController = Me.LayoutControl1
        Me.txtMessageBody.TabIndex = 5
        '
        'rgrpAttachment
        '
        Me.rgrpAttachment.EditValue = 0
        Me.rgrpAttachment.Location = New System.Drawing.Point(24, 487)
        Me.rgrpAttachment.Name = "rgrpAttachment"
        Me.rgrpAttachment.Properties.Columns = 4
        Me.rgrpAttachment.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "PDF"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Word Doc"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "RTF"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Word Docx")})
        Me.rgrpAttachment.Size = New System.Drawing.Size(516, 25)
        Me.rgrpAttachment.StyleController = Me.LayoutControl1
        Me.rgrpAttachment.TabIndex = 4
        '
        'chkSendToClient
        '
        Me.chkSendToClient.Location = New System.Drawing.Point(24, 43)
        Me.chkSendToClient.Name = "chkSendToClient"
        Me.chkSendToClient.Properties.Caption = "Send to Client"
        Me.chkSendToClient.Size = New System.Drawing.Size(289, 19)
        Me.chkSendToClient.StyleController = Me.LayoutControl1
        Me.chkSendToClient.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroupAttachment, Me.LayoutControlGroupMessageBody, Me.LayoutControlGroup2, Me.LayoutControlGroup5, Me.lcgAttachments, Me.LayoutControlItem3, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(564, 562)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroupAttachment
        '
        Me.LayoutControlGroupAttachment.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroupAttachment.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroupAttachment.CustomizationFormText = "Attachment Format"
        Me.LayoutControlGroupAttachment.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroupAttachment.Location = New System.Drawing.Point(0, 444)
        Me.LayoutControlGroupAttachment.Name = "LayoutControlGroupAttachment"
        Me.LayoutControlGroupAttachment.Size = New System.Drawing.Size(544, 72)
        Me.LayoutControlGroupAttachment.Text = "Attachment Format"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.rgrpAttachment
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 29)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(54, 29)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(520, 29)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlGroupMessageBody
        '
        Me.LayoutControlGroupMessageBody.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroupMessageBody.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroupMessageBody.CustomizationFormText = "Message Body"
        Me.LayoutControlGroupMessageBody.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.LayoutControlGroupMessageBody.Location = New System.Drawing.Point(0, 341)
        Me.LayoutControlGroupMessageBody.Name = "LayoutControlGroupMessageBody"
        Me.LayoutControlGroupMessageBody.Size = New System.Drawing.Size(544, 103)
        Me.LayoutControlGroupMessageBody.Text = "Message Body"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtMessageBody
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(520, 60)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Recipients"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItemReferrerEmail, Me.LayoutControlItem9, Me.EmptySpaceItem6, Me.LayoutControlItemSendToReferrer, Me.EmptySpaceItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(544, 113)
        Me.LayoutControlGroup2.Text = "Recipients"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkSendToClient
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(293, 23)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItemReferrerEmail
        '
        Me.LayoutControlItemReferrerEmail.Control = Me.teReferrerEmail
        Me.LayoutControlItemReferrerEmail.CustomizationFormText = "LayoutControlItemReferrerEmail"
        Me.LayoutControlItemReferrerEmail.Location = New System.Drawing.Point(21, 46)
        Me.LayoutControlItemReferrerEmail.Name = "LayoutControlItemReferrerEmail"
        Me.LayoutControlItemReferrerEmail.Size = New System.Drawing.Size(272, 24)
        Me.LayoutControlItemReferrerEmail.Text = "Referrer (E-mail):"
        Me.LayoutControlItemReferrerEmail.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItemReferrerEmail.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItemReferrerEmail.TextToControlDistance = 0
        Me.LayoutControlItemReferrerEmail.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtOtherRecipients
        Me.LayoutControlItem9.CustomizationFormText = "Other Recipients (one per line)"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(304, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(216, 70)
        Me.LayoutControlItem9.Text = "Other Recipients (one per line)"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(147, 13)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(293, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(11, 70)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItemSendToReferrer
        '
        Me.LayoutControlItemSendToReferrer.Control = Me.ceSendToReferrer
        Me.LayoutControlItemSendToReferrer.CustomizationFormText = "LayoutControlItemSendToReferrer"
        Me.LayoutControlItemSendToReferrer.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItemSendToReferrer.Name = "LayoutControlItemSendToReferrer"
        Me.LayoutControlItemSendToReferrer.Size = New System.Drawing.Size(293, 23)
        Me.LayoutControlItemSendToReferrer.Text = "LayoutControlItemSendToReferrer"
        Me.LayoutControlItemSendToReferrer.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItemSendToReferrer.TextToControlDistance = 0
        Me.LayoutControlItemSendToReferrer.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 46)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(21, 0)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(21, 10)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(21, 24)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "Subject Line (E-mail)"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem8})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 113)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(544, 89)
        Me.LayoutControlGroup5.Text = "Subject Line (E-mail)"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtSubject
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(520, 24)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.hleAttachFiles
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(520, 22)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'lcgAttachments
        '
        Me.lcgAttachments.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcgAttachments.AppearanceGroup.Options.UseFont = True
        Me.lcgAttachments.CustomizationFormText = "Attachments"
        Me.lcgAttachments.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.lcgAttachments.Location = New System.Drawing.Point(0, 202)
        Me.lcgAttachments.Name = "lcgAttachments"
        Me.lcgAttachments.Size = New System.Drawing.Size(544, 139)
        Me.lcgAttachments.Text = "Attachments"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.gcAttachments
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(520, 96)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnOK
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 516)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(273, 26)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnCancel
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(273, 516)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(271, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'EmailDetails
        '
        Me.ClientSize = New System.Drawing.Size(564, 562)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EmailDetails"
        Me.Text = "Email Details"
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.teReferrerEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleAttachFiles.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoIconBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoFilenameBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoRemoveBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDisabledRemoveBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoReadOnlyTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceSendToReferrer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOtherRecipients.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMessageBody.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpAttachment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendToClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupMessageBody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemReferrerEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemSendToReferrer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSubject As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtOtherRecipients As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents chkSendToClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents rgrpAttachment As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroupAttachment As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtMessageBody As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroupMessageBody As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcAttachments As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAttachments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colIcon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFilename As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoFilenameBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSize As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lcgAttachments As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents hleAttachFiles As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teReferrerEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItemReferrerEmail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents repoIconBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ceSendToReferrer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItemSendToReferrer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoRemoveBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repoDisabledRemoveBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repoReadOnlyTE As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
End Class
