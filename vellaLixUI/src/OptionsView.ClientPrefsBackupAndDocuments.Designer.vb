Partial Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsView))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.LabelControl13.TabIndex = 20
        Me.LabelControl13.Text = "Select a previously saved layout and apply it to your Client Details form."
        '
        'btnRestoreLayoutFromFile
        '
        Me.btnRestoreLayoutFromFile.Location = New System.Drawing.Point(5, 26)
        Me.btnRestoreLayoutFromFile.Name = "btnRestoreLayoutFromFile"
        Me.btnRestoreLayoutFromFile.Size = New System.Drawing.Size(192, 23)
        Me.btnRestoreLayoutFromFile.TabIndex = 18
        Me.btnRestoreLayoutFromFile.Text = "Restore Client Layout from file..."
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LabelControl12)
        Me.GroupControl3.Controls.Add(Me.btnResetLayoutToDefault)
        Me.GroupControl3.Location = New System.Drawing.Point(9, 86)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(230, 101)
        Me.GroupControl3.TabIndex = 20
        Me.GroupControl3.Text = "Client Details Layout - Reset"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl12.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl12.AutoEllipsis = True
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl12.Location = New System.Drawing.Point(12, 55)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(188, 69)
        Me.LabelControl12.TabIndex = 19
        Me.LabelControl12.Text = "Reset your Layout to the original one supplied with vellaLix."
        '
        'btnResetLayoutToDefault
        '
        Me.btnResetLayoutToDefault.Location = New System.Drawing.Point(12, 27)
        Me.btnResetLayoutToDefault.Name = "btnResetLayoutToDefault"
        Me.btnResetLayoutToDefault.Size = New System.Drawing.Size(201, 23)
        Me.btnResetLayoutToDefault.TabIndex = 18
        Me.btnResetLayoutToDefault.Text = "Reset Client Layout to Default..."
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.LabelControl4)
        Me.GroupControl4.Controls.Add(Me.txtDateTimeInsertionTemplate)
        Me.GroupControl4.Location = New System.Drawing.Point(31, 152)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(455, 117)
        Me.GroupControl4.TabIndex = 25
        Me.GroupControl4.Text = "Date/time Insertion Template"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Location = New System.Drawing.Point(14, 25)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(417, 54)
        Me.LabelControl4.TabIndex = 25
        Me.LabelControl4.Text = resources.GetString("LabelControl4.Text")
        '
        'txtDateTimeInsertionTemplate
        '
        Me.txtDateTimeInsertionTemplate.EditValue = "********** {0} **********"
        Me.txtDateTimeInsertionTemplate.Location = New System.Drawing.Point(10, 85)
        Me.txtDateTimeInsertionTemplate.Name = "txtDateTimeInsertionTemplate"
        Me.txtDateTimeInsertionTemplate.Size = New System.Drawing.Size(423, 20)
        Me.txtDateTimeInsertionTemplate.TabIndex = 24
        '
        'chkShowClientImage
        '
        Me.chkShowClientImage.Location = New System.Drawing.Point(31, 95)
        Me.chkShowClientImage.Name = "chkShowClientImage"
        Me.chkShowClientImage.Properties.Caption = "Show Client Picture (where available)"
        Me.chkShowClientImage.Size = New System.Drawing.Size(290, 19)
        ToolTipTitleItem1.Text = "Show Client Picture"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "If checked and a Clients picture has been added to their profile, the image will" & _
    " be displayed in both the Client Details section and the Appointment Book toolti" & _
    "p"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkShowClientImage.SuperTip = SuperToolTip1
        Me.chkShowClientImage.TabIndex = 21
        Me.chkShowClientImage.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkAllPractitionersCanSeeAllClientDetails
        '
        Me.chkAllPractitionersCanSeeAllClientDetails.Location = New System.Drawing.Point(31, 72)
        Me.chkAllPractitionersCanSeeAllClientDetails.Name = "chkAllPractitionersCanSeeAllClientDetails"
        Me.chkAllPractitionersCanSeeAllClientDetails.Properties.Caption = "All Practitioners can view/edit all Client Details (Only an Admin can change)"
        Me.chkAllPractitionersCanSeeAllClientDetails.Size = New System.Drawing.Size(417, 19)
        Me.chkAllPractitionersCanSeeAllClientDetails.TabIndex = 21
        Me.chkAllPractitionersCanSeeAllClientDetails.ToolTip = "When unchecked only the Practitioner that the Client is assigned to may view and " & _
    "edit their History and Consultation info."
        Me.chkAllPractitionersCanSeeAllClientDetails.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkIncludeInactiveClientsInClientList
        '
        Me.chkIncludeInactiveClientsInClientList.EditValue = True
        Me.chkIncludeInactiveClientsInClientList.Location = New System.Drawing.Point(31, 50)
        Me.chkIncludeInactiveClientsInClientList.Name = "chkIncludeInactiveClientsInClientList"
        Me.chkIncludeInactiveClientsInClientList.Properties.Caption = "Include Inactive Clients in Client list"
        Me.chkIncludeInactiveClientsInClientList.Size = New System.Drawing.Size(407, 19)
        ToolTipTitleItem2.Appearance.Image = My.Resources.Resources.information
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = My.Resources.Resources.information
        ToolTipTitleItem2.Text = "Include Inactive Clients in Client list"
        ToolTipItem2.LeftIndent = 6
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.chkIncludeInactiveClientsInClientList.SuperTip = SuperToolTip2
        Me.chkIncludeInactiveClientsInClientList.TabIndex = 8
        '
        'chkLastFirstName
        '
        Me.chkLastFirstName.Location = New System.Drawing.Point(31, 27)
        Me.chkLastFirstName.Name = "chkLastFirstName"
        Me.chkLastFirstName.Properties.Caption = "Show Client List in ""Last Name, First Name"" order"
        Me.chkLastFirstName.Size = New System.Drawing.Size(407, 19)
        Me.chkLastFirstName.TabIndex = 8
        '
        'chkShowClientDetailsOnStart
        '
        Me.chkShowClientDetailsOnStart.Location = New System.Drawing.Point(31, 4)
        Me.chkShowClientDetailsOnStart.Name = "chkShowClientDetailsOnStart"
        Me.chkShowClientDetailsOnStart.Properties.Caption = "Show Client Details form on Startup"
        Me.chkShowClientDetailsOnStart.Size = New System.Drawing.Size(354, 19)
        Me.chkShowClientDetailsOnStart.TabIndex = 7
        '
        'tbpBackup
        '
        Me.tbpBackup.Controls.Add(Me.BackupLayout)
        Me.tbpBackup.Name = "tbpBackup"
        Me.tbpBackup.Size = New System.Drawing.Size(531, 630)
        Me.tbpBackup.Text = "Database Backup"
        '
        'BackupLayout
        '
        Me.BackupLayout.Controls.Add(Me.chkDoNotPromptOnShutdown)
        Me.BackupLayout.Controls.Add(Me.tlBackupFiles)
        Me.BackupLayout.Controls.Add(Me.btnRestore)
        Me.BackupLayout.Controls.Add(Me.btnDBBackup)
        Me.BackupLayout.Controls.Add(Me.btnDBBackupLocationSelect)
        Me.BackupLayout.Controls.Add(Me.DBBackupLocationTextEdit)
        Me.BackupLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackupLayout.Location = New System.Drawing.Point(0, 0)
        Me.BackupLayout.Name = "BackupLayout"
        Me.BackupLayout.Root = Me.LayoutControlGroup2
        Me.BackupLayout.Size = New System.Drawing.Size(531, 630)
        Me.BackupLayout.TabIndex = 7
        Me.BackupLayout.Text = "BackupLayout"
        '
        'chkDoNotPromptOnShutdown
        '
        Me.chkDoNotPromptOnShutdown.Location = New System.Drawing.Point(12, 52)
        Me.chkDoNotPromptOnShutdown.Name = "chkDoNotPromptOnShutdown"
        Me.chkDoNotPromptOnShutdown.Properties.Caption = "Do not prompt to backup on shutdown"
        Me.chkDoNotPromptOnShutdown.Size = New System.Drawing.Size(507, 19)
        Me.chkDoNotPromptOnShutdown.StyleController = Me.BackupLayout
        Me.chkDoNotPromptOnShutdown.TabIndex = 8
        '
        'tlBackupFiles
        '
        Me.tlBackupFiles.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colID, Me.colParentID, Me.colImageIndex, Me.colBackupFile, Me.colBackupFilePath, Me.colFileDate1})
        Me.tlBackupFiles.ContextMenuStrip = Me.mnuBackup
        Me.tlBackupFiles.DataMember = "tblBackupFiles"
        Me.tlBackupFiles.DataSource = Me.dsBackupFiles
        Me.tlBackupFiles.Location = New System.Drawing.Point(24, 132)
        Me.tlBackupFiles.Name = "tlBackupFiles"
        Me.tlBackupFiles.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddFileDateTime})
        Me.tlBackupFiles.SelectImageList = Me.ImageCollection1
        Me.tlBackupFiles.Size = New System.Drawing.Size(483, 448)
        Me.tlBackupFiles.TabIndex = 6
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.Width = 50
        '
        'colParentID
        '
        Me.colParentID.Caption = "ParentID"
        Me.colParentID.FieldName = "ParentID"
        Me.colParentID.Name = "colParentID"
        '
        'colImageIndex
        '
        Me.colImageIndex.Caption = "ImageIndex"
        Me.colImageIndex.FieldName = "ImageIndex"
        Me.colImageIndex.Name = "colImageIndex"
        '
        'colBackupFile
        '
        Me.colBackupFile.Caption = "Backup File"
        Me.colBackupFile.FieldName = "BackupFile"
        Me.colBackupFile.MinWidth = 33
        Me.colBackupFile.Name = "colBackupFile"
        Me.colBackupFile.Visible = True
        Me.colBackupFile.VisibleIndex = 0
        Me.colBackupFile.Width = 80
        '
        'colBackupFilePath
        '
        Me.colBackupFilePath.Caption = "BackupFilePath"
        Me.colBackupFilePath.FieldName = "BackupFilePath"
        Me.colBackupFilePath.Name = "colBackupFilePath"
        Me.colBackupFilePath.Width = 80
        '
        'colFileDate1
        '
        Me.colFileDate1.Caption = "Date"
        Me.colFileDate1.ColumnEdit = Me.ddFileDateTime
        Me.colFileDate1.FieldName = "FileDate"
        Me.colFileDate1.Name = "colFileDate1"
        Me.colFileDate1.Visible = True
        Me.colFileDate1.VisibleIndex = 1
        '
        'ddFileDateTime
        '
        Me.ddFileDateTime.AutoHeight = False
        Me.ddFileDateTime.Name = "ddFileDateTime"
        '
        'mnuBackup
        '
        Me.mnuBackup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDelete})
        Me.mnuBackup.Name = "mnuBackup"
        Me.mnuBackup.Size = New System.Drawing.Size(108, 26)
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete16
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(107, 22)
        Me.btnDelete.Text = "Delete"
        '
        'dsBackupFiles
        '
        Me.dsBackupFiles.DataSetName = "dsBackupFiles"
        Me.dsBackupFiles.Tables.AddRange(New System.Data.DataTable() {Me.tblBackupFiles})
        '
        'tblBackupFiles
        '
        Me.tblBackupFiles.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6})
        Me.tblBackupFiles.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"ID"}, True)})
        Me.tblBackupFiles.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.tblBackupFiles.TableName = "tblBackupFiles"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "ID"
        Me.DataColumn1.DataType = GetType(Integer)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "ParentID"
        Me.DataColumn2.DataType = GetType(Integer)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "ImageIndex"
        Me.DataColumn3.DataType = GetType(Integer)
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "BackupFile"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "BackupFilePath"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "FileDate"
        Me.DataColumn6.DataType = GetType(Date)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'btnRestore
        '
        Me.btnRestore.Enabled = False
        Me.btnRestore.Location = New System.Drawing.Point(24, 584)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(483, 22)
        Me.btnRestore.StyleController = Me.BackupLayout
        Me.btnRestore.TabIndex = 4
        Me.btnRestore.Text = "Restore Selected File"
        '
        'btnDBBackup
        '
        Me.btnDBBackup.Image = My.Resources.Resources.Backup32
        Me.btnDBBackup.Location = New System.Drawing.Point(12, 12)
        Me.btnDBBackup.Name = "btnDBBackup"
        Me.btnDBBackup.Size = New System.Drawing.Size(507, 36)
        Me.btnDBBackup.StyleController = Me.BackupLayout
        Me.btnDBBackup.TabIndex = 0
        Me.btnDBBackup.Text = "Backup"
        '
        'btnDBBackupLocationSelect
        '
        Me.btnDBBackupLocationSelect.Location = New System.Drawing.Point(464, 75)
        Me.btnDBBackupLocationSelect.Name = "btnDBBackupLocationSelect"
        Me.btnDBBackupLocationSelect.Size = New System.Drawing.Size(55, 22)
        Me.btnDBBackupLocationSelect.StyleController = Me.BackupLayout
        Me.btnDBBackupLocationSelect.TabIndex = 2
        Me.btnDBBackupLocationSelect.Text = "..."
        '
        'DBBackupLocationTextEdit
        '
        Me.DBBackupLocationTextEdit.Enabled = False
        Me.DBBackupLocationTextEdit.Location = New System.Drawing.Point(137, 75)
        Me.DBBackupLocationTextEdit.Name = "DBBackupLocationTextEdit"
        Me.DBBackupLocationTextEdit.Size = New System.Drawing.Size(323, 20)
        Me.DBBackupLocationTextEdit.StyleController = Me.BackupLayout
        Me.DBBackupLocationTextEdit.TabIndex = 1
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroupDB, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem6})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(531, 630)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlGroupDB
        '
        Me.LayoutControlGroupDB.CustomizationFormText = "Restore"
        Me.LayoutControlGroupDB.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroupDB.Location = New System.Drawing.Point(0, 89)
        Me.LayoutControlGroupDB.Name = "LayoutControlGroupDB"
        Me.LayoutControlGroupDB.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroupDB.Size = New System.Drawing.Size(511, 521)
        Me.LayoutControlGroupDB.Text = "Restore"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnRestore
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 452)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.tlBackupFiles
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(487, 452)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.DBBackupLocationTextEdit
        Me.LayoutControlItem10.CustomizationFormText = "Database backup location"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 63)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(452, 26)
        Me.LayoutControlItem10.Text = "Backup to this Location : "
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnDBBackupLocationSelect
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(452, 63)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(59, 26)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkDoNotPromptOnShutdown
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(511, 23)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnDBBackup
        Me.LayoutControlItem6.ControlAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(511, 40)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlItem6.TrimClientAreaToControl = False
        '
        'tbpDocuments
        '
        Me.tbpDocuments.Controls.Add(Me.LabelControl5)
        Me.tbpDocuments.Controls.Add(Me.cbePreferredExcelSaveType)
        Me.tbpDocuments.Controls.Add(Me.labelDateFormatExample)
        Me.tbpDocuments.Controls.Add(Me.LabelControl24)
        Me.tbpDocuments.Controls.Add(Me.LabelControl17)
        Me.tbpDocuments.Controls.Add(Me.txtDefaultFileSaveLocation)
        Me.tbpDocuments.Controls.Add(Me.btnDefaultDocumentSaveLocation)
        Me.tbpDocuments.Controls.Add(Me.txtSpellCheckDictionaryLocation)
        Me.tbpDocuments.Controls.Add(Me.LabelControl16)
        Me.tbpDocuments.Controls.Add(Me.LabelControl6)
        Me.tbpDocuments.Controls.Add(Me.txtTemplateLocation)
        Me.tbpDocuments.Controls.Add(Me.grpAutoSync)
        Me.tbpDocuments.Controls.Add(Me.LabelControl2)
        Me.tbpDocuments.Controls.Add(Me.cbPreferredDocType)
        Me.tbpDocuments.Controls.Add(Me.LabelControl10)
        Me.tbpDocuments.Controls.Add(Me.txtDocumentStorageNetwork)
        Me.tbpDocuments.Controls.Add(Me.btnDocumentStorageNetwork)
        Me.tbpDocuments.Controls.Add(Me.LabelControl9)
        Me.tbpDocuments.Controls.Add(Me.txtDocumentStorageLocal)
        Me.tbpDocuments.Controls.Add(Me.btnDocumentStorageLocal)
        Me.tbpDocuments.Controls.Add(Me.chkUploadFilesOnly)
        Me.tbpDocuments.Controls.Add(Me.cbeDefaultDateFormat)
        Me.tbpDocuments.Name = "tbpDocuments"
        Me.tbpDocuments.Size = New System.Drawing.Size(531, 630)
        Me.tbpDocuments.Text = STR_Documents
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(26, 223)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(129, 13)
        Me.LabelControl5.TabIndex = 44
        Me.LabelControl5.Text = "Preferred Excel save type:"
        '
        'cbePreferredExcelSaveType
        '
        Me.cbePreferredExcelSaveType.Location = New System.Drawing.Point(234, 220)
        Me.cbePreferredExcelSaveType.Name = "cbePreferredExcelSaveType"
        Me.cbePreferredExcelSaveType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbePreferredExcelSaveType.Properties.Items.AddRange(New Object() {"xls", "xlsx"})
        Me.cbePreferredExcelSaveType.Size = New System.Drawing.Size(65, 20)
        Me.cbePreferredExcelSaveType.TabIndex = 43
        '
        'labelDateFormatExample
        '
        Me.labelDateFormatExample.Location = New System.Drawing.Point(26, 481)
        Me.labelDateFormatExample.Name = "labelDateFormatExample"
        Me.labelDateFormatExample.Size = New System.Drawing.Size(125, 13)
        Me.labelDateFormatExample.TabIndex = 42
        Me.labelDateFormatExample.Text = "(e.g.      January 1, 2001)"
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(26, 436)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(102, 13)
        Me.LabelControl24.TabIndex = 32
        Me.LabelControl24.Text = "Default Date Format:"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(24, 110)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(396, 13)
        Me.LabelControl17.TabIndex = 41
        Me.LabelControl17.Text = "Default document save location (when not saving a document to the Client record)"
        '
        'txtDefaultFileSaveLocation
        '
        Me.txtDefaultFileSaveLocation.EditValue = ""
        Me.txtDefaultFileSaveLocation.Location = New System.Drawing.Point(24, 129)
        Me.txtDefaultFileSaveLocation.Name = "txtDefaultFileSaveLocation"
        Me.txtDefaultFileSaveLocation.Size = New System.Drawing.Size(405, 20)
        Me.txtDefaultFileSaveLocation.TabIndex = 40
        '
        'btnDefaultDocumentSaveLocation
        '
        Me.btnDefaultDocumentSaveLocation.Location = New System.Drawing.Point(438, 127)
        Me.btnDefaultDocumentSaveLocation.Name = "btnDefaultDocumentSaveLocation"
        Me.btnDefaultDocumentSaveLocation.Size = New System.Drawing.Size(25, 22)
        Me.btnDefaultDocumentSaveLocation.TabIndex = 39
        Me.btnDefaultDocumentSaveLocation.Text = "..."
        '
        'txtSpellCheckDictionaryLocation
        '
        Me.txtSpellCheckDictionaryLocation.Location = New System.Drawing.Point(219, 553)
        Me.txtSpellCheckDictionaryLocation.Name = "txtSpellCheckDictionaryLocation"
        Me.txtSpellCheckDictionaryLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSpellCheckDictionaryLocation.Size = New System.Drawing.Size(244, 20)
        Me.txtSpellCheckDictionaryLocation.TabIndex = 38
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(30, 556)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(153, 13)
        Me.LabelControl16.TabIndex = 37
        Me.LabelControl16.Text = "Spellchecker Dictionary Location"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(30, 530)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(119, 13)
        Me.LabelControl6.TabIndex = 37
        Me.LabelControl6.Text = "Letter Template Location"
        '
        'txtTemplateLocation
        '
        Me.txtTemplateLocation.Location = New System.Drawing.Point(219, 527)
        Me.txtTemplateLocation.Name = "txtTemplateLocation"
        Me.txtTemplateLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTemplateLocation.Size = New System.Drawing.Size(244, 20)
        Me.txtTemplateLocation.TabIndex = 36
        '
        'grpAutoSync
        '
        Me.grpAutoSync.Controls.Add(Me.LabelControl15)
        Me.grpAutoSync.Controls.Add(Me.chkSyncDocs)
        Me.grpAutoSync.Controls.Add(Me.tmeSyncDocs)
        Me.grpAutoSync.Location = New System.Drawing.Point(26, 265)
        Me.grpAutoSync.Name = "grpAutoSync"
        Me.grpAutoSync.Size = New System.Drawing.Size(437, 156)
        Me.grpAutoSync.TabIndex = 35
        Me.grpAutoSync.Text = "Automatically Check all Network Documents Daily"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl15.Location = New System.Drawing.Point(7, 52)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(425, 97)
        Me.LabelControl15.TabIndex = 35
        Me.LabelControl15.Text = resources.GetString("LabelControl15.Text")
        '
        'chkSyncDocs
        '
        Me.chkSyncDocs.EditValue = True
        Me.chkSyncDocs.Location = New System.Drawing.Point(5, 25)
        Me.chkSyncDocs.Name = "chkSyncDocs"
        Me.chkSyncDocs.Properties.Caption = "Sync network Documents Daily at ..."
        Me.chkSyncDocs.Size = New System.Drawing.Size(208, 19)
        Me.chkSyncDocs.TabIndex = 34
        '
        'tmeSyncDocs
        '
        Me.tmeSyncDocs.EditValue = New Date(2009, 10, 30, 13, 0, 0, 0)
        Me.tmeSyncDocs.Location = New System.Drawing.Point(216, 24)
        Me.tmeSyncDocs.Name = "tmeSyncDocs"
        Me.tmeSyncDocs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.tmeSyncDocs.Properties.EditFormat.FormatString = "HH:mm"
        Me.tmeSyncDocs.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.tmeSyncDocs.Properties.Mask.EditMask = "HH:mm"
        Me.tmeSyncDocs.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.tmeSyncDocs.Size = New System.Drawing.Size(57, 20)
        Me.tmeSyncDocs.TabIndex = 33
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(24, 191)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(140, 13)
        Me.LabelControl2.TabIndex = 32
        Me.LabelControl2.Text = "Default document save type:"
        '
        'cbPreferredDocType
        '
        Me.cbPreferredDocType.Location = New System.Drawing.Point(234, 188)
        Me.cbPreferredDocType.Name = "cbPreferredDocType"
        Me.cbPreferredDocType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPreferredDocType.Properties.Items.AddRange(New Object() {"docx", "doc", "pdf", "rtf"})
        Me.cbPreferredDocType.Size = New System.Drawing.Size(65, 20)
        ToolTipTitleItem3.Text = "Preferred Document Type"
        ToolTipItem3.LeftIndent = 6
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.cbPreferredDocType.SuperTip = SuperToolTip3
        Me.cbPreferredDocType.TabIndex = 31
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(24, 64)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(338, 13)
        Me.LabelControl10.TabIndex = 30
        Me.LabelControl10.Text = "Server (shared documents) - Store Client documents and images here:"
        '
        'txtDocumentStorageNetwork
        '
        Me.txtDocumentStorageNetwork.Location = New System.Drawing.Point(24, 83)
        Me.txtDocumentStorageNetwork.Name = "txtDocumentStorageNetwork"
        Me.txtDocumentStorageNetwork.Size = New System.Drawing.Size(405, 20)
        Me.txtDocumentStorageNetwork.TabIndex = 29
        '
        'btnDocumentStorageNetwork
        '
        Me.btnDocumentStorageNetwork.Location = New System.Drawing.Point(438, 81)
        Me.btnDocumentStorageNetwork.Name = "btnDocumentStorageNetwork"
        Me.btnDocumentStorageNetwork.Size = New System.Drawing.Size(25, 22)
        Me.btnDocumentStorageNetwork.TabIndex = 28
        Me.btnDocumentStorageNetwork.Text = "..."
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(24, 19)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(274, 13)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "This computer - Store Client documents and images here:"
        '
        'txtDocumentStorageLocal
        '
        Me.txtDocumentStorageLocal.Location = New System.Drawing.Point(24, 38)
        Me.txtDocumentStorageLocal.Name = "txtDocumentStorageLocal"
        Me.txtDocumentStorageLocal.Size = New System.Drawing.Size(405, 20)
        Me.txtDocumentStorageLocal.TabIndex = 26
        '
        'btnDocumentStorageLocal
        '
        Me.btnDocumentStorageLocal.Location = New System.Drawing.Point(438, 36)
        Me.btnDocumentStorageLocal.Name = "btnDocumentStorageLocal"
        Me.btnDocumentStorageLocal.Size = New System.Drawing.Size(25, 22)
        Me.btnDocumentStorageLocal.TabIndex = 25
        Me.btnDocumentStorageLocal.Text = "..."
        '
        'chkUploadFilesOnly
        '
        Me.chkUploadFilesOnly.EditValue = True
        Me.chkUploadFilesOnly.Location = New System.Drawing.Point(22, 164)
        Me.chkUploadFilesOnly.Name = "chkUploadFilesOnly"
        Me.chkUploadFilesOnly.Properties.Caption = "Upload only when syncing files"
        Me.chkUploadFilesOnly.Size = New System.Drawing.Size(407, 19)
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.information
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.information
        ToolTipTitleItem4.Text = "What is this?"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "We recommend that this option should remain checked unless you require ALL the Pr" & _
    "actice files to be copied to your computer"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.chkUploadFilesOnly.SuperTip = SuperToolTip4
        Me.chkUploadFilesOnly.TabIndex = 24
        '
        'cbeDefaultDateFormat
        '
        Me.cbeDefaultDateFormat.Location = New System.Drawing.Point(26, 455)
        Me.cbeDefaultDateFormat.Name = "cbeDefaultDateFormat"
        Me.cbeDefaultDateFormat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbeDefaultDateFormat.Size = New System.Drawing.Size(437, 20)
        Me.cbeDefaultDateFormat.TabIndex = 31
        '
        'tbpErrorHandling
        '
        Me.tbpErrorHandling.Name = "tbpErrorHandling"
        Me.tbpErrorHandling.Size = New System.Drawing.Size(531, 630)
        Me.tbpErrorHandling.Text = "Error Reporting/Updates"
        '
        'tbpInvoiceOptions
        '
        Me.tbpInvoiceOptions.Name = "tbpInvoiceOptions"
        Me.tbpInvoiceOptions.Size = New System.Drawing.Size(531, 630)
        Me.tbpInvoiceOptions.Text = "Invoices"
        '
        'tbpMailChimp
        '
        Me.tbpMailChimp.Name = "tbpMailChimp"
        Me.tbpMailChimp.Size = New System.Drawing.Size(531, 630)
        Me.tbpMailChimp.Text = "MailChimp"
        '
        'tbpLive
        '
        Me.tbpLive.Name = "tbpLive"
        Me.tbpLive.Size = New System.Drawing.Size(531, 630)
        Me.tbpLive.Text = "vellaLix Live"
        '
        'tbpOfflineOnline
        '
        Me.tbpOfflineOnline.Name = "tbpOfflineOnline"
        Me.tbpOfflineOnline.PageVisible = False
        Me.tbpOfflineOnline.Size = New System.Drawing.Size(531, 630)
        Me.tbpOfflineOnline.Text = "Online/Offline"
        '
        'tbpOutlook
        '
        Me.tbpOutlook.Controls.Add(Me.outlookOptions)
        Me.tbpOutlook.Name = "tbpOutlook"
        Me.tbpOutlook.Size = New System.Drawing.Size(531, 630)
        Me.tbpOutlook.Text = "Outlook Options"
        '
        'outlookOptions
        '
        Me.outlookOptions.Location = New System.Drawing.Point(0, 0)
        Me.outlookOptions.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.outlookOptions.Name = "outlookOptions"
        Me.outlookOptions.Size = New System.Drawing.Size(521, 616)
        Me.outlookOptions.TabIndex = 0
        '
        'tbpPractice
        '
        Me.tbpPractice.AutoScroll = True
        Me.tbpPractice.Controls.Add(Me.LayoutControl2)
        Me.tbpPractice.Name = "tbpPractice"
        Me.tbpPractice.Size = New System.Drawing.Size(531, 630)
        Me.tbpPractice.Text = "Practice Information"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.txtLocationAbbreviation)
        Me.LayoutControl2.Controls.Add(Me.chkLocationInactive)
        Me.LayoutControl2.Controls.Add(Me.teBankAccountNumber)
        Me.LayoutControl2.Controls.Add(Me.txtDivisionOfGP)
        Me.LayoutControl2.Controls.Add(Me.LocationsDataNavigator)
        Me.LayoutControl2.Controls.Add(Me.txtABN)
        Me.LayoutControl2.Controls.Add(Me.teBSBNumber)
        Me.LayoutControl2.Controls.Add(Me.teBankName)
        Me.LayoutControl2.Controls.Add(Me.LocationColourColorEdit)
        Me.LayoutControl2.Controls.Add(Me.PracticeNameTextEdit)
    End Sub
End Class
