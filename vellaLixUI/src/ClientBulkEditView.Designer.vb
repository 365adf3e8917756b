<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientBulkEditView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientBulkEditView))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.chkFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.dteTo = New DevExpress.XtraEditors.DateEdit()
        Me.btnGetData = New DevExpress.XtraEditors.SimpleButton()
        Me.dteFrom = New DevExpress.XtraEditors.DateEdit()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFirstName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPreferredName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFriendlyClientID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDOB = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSMSReminder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmailReminder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhoneReminder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInactive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPrivacyFormSigned = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPractitioner = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoPractitionerLUE = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colGender = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMailingList = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNotes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRedFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRedFlagNote = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoExEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.colMedicareNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMedicareReferenceNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMedicareExpiry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientFirstLastName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHealthFund = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHealthFundMemberID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDVANumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtMedicareExpiry = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ddHealthFunds = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        CType(Me.chkFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoPractitionerLUE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMedicareExpiry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddHealthFunds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkFilter
        '
        Me.chkFilter.Location = New System.Drawing.Point(924, 38)
        Me.chkFilter.Name = "chkFilter"
        Me.chkFilter.Properties.Caption = "Show/Hide Autofilter Row"
        Me.chkFilter.Size = New System.Drawing.Size(153, 19)
        Me.chkFilter.StyleController = Me.LayoutControl1
        Me.chkFilter.TabIndex = 4
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkFilter)
        Me.LayoutControl1.Controls.Add(Me.dteTo)
        Me.LayoutControl1.Controls.Add(Me.btnGetData)
        Me.LayoutControl1.Controls.Add(Me.dteFrom)
        Me.LayoutControl1.Controls.Add(Me.RadioGroup1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(46, 191, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1089, 72)
        Me.LayoutControl1.TabIndex = 19
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'dteTo
        '
        Me.dteTo.EditValue = Nothing
        Me.dteTo.Enabled = False
        Me.dteTo.Location = New System.Drawing.Point(798, 38)
        Me.dteTo.Name = "dteTo"
        Me.dteTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("dteTo.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.dteTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteTo.Size = New System.Drawing.Size(122, 20)
        Me.dteTo.StyleController = Me.LayoutControl1
        Me.dteTo.TabIndex = 3
        '
        'btnGetData
        '
        Me.btnGetData.Image = My.Resources.Resources.next_16
        Me.btnGetData.Location = New System.Drawing.Point(924, 12)
        Me.btnGetData.Name = "btnGetData"
        Me.btnGetData.Size = New System.Drawing.Size(153, 22)
        Me.btnGetData.StyleController = Me.LayoutControl1
        Me.btnGetData.TabIndex = 2
        Me.btnGetData.Text = "Go"
        '
        'dteFrom
        '
        Me.dteFrom.EditValue = Nothing
        Me.dteFrom.Enabled = False
        Me.dteFrom.Location = New System.Drawing.Point(798, 12)
        Me.dteFrom.Name = "dteFrom"
        Me.dteFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("dteFrom.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.dteFrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteFrom.Size = New System.Drawing.Size(122, 20)
        Me.dteFrom.StyleController = Me.LayoutControl1
        Me.dteFrom.TabIndex = 1
        '
        'RadioGroup1
        '
        Me.RadioGroup1.EditValue = 1
        Me.RadioGroup1.Location = New System.Drawing.Point(192, 12)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Columns = 3
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Month"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "3 mths"), New DevExpress.XtraEditors.Controls.RadioGroupItem(6, "6 mths"), New DevExpress.XtraEditors.Controls.RadioGroupItem(12, "12 mths"), New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "All Clients"), New DevExpress.XtraEditors.Controls.RadioGroupItem(100, "Date Range")})
        Me.RadioGroup1.Size = New System.Drawing.Size(505, 48)
        Me.RadioGroup1.StyleController = Me.LayoutControl1
        Me.RadioGroup1.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem3, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1089, 72)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.RadioGroup1
        Me.LayoutControlItem1.CustomizationFormText = "Show Clients with Appts in the last..."
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(689, 52)
        Me.LayoutControlItem1.Text = "Show Clients with Appts in the last..."
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dteFrom
        Me.LayoutControlItem2.CustomizationFormText = "From"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(701, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(211, 26)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(211, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(211, 26)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "From"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(80, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnGetData
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(912, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkFilter
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(912, 26)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.dteTo
        Me.LayoutControlItem3.CustomizationFormText = "To"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(701, 26)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(211, 26)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(211, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(211, 26)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "To"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(80, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(689, 0)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(12, 0)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(12, 10)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(12, 52)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 72)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoExEdit1, Me.repoPractitionerLUE, Me.txtMedicareExpiry, Me.ddHealthFunds})
        Me.MaintenanceGridControl.ShowOnlyPredefinedDetails = True
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(1089, 502)
        Me.MaintenanceGridControl.TabIndex = 20
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID, Me.colFirstName, Me.colLastName, Me.colPreferredName, Me.colFriendlyClientID, Me.colDOB, Me.colSMSReminder, Me.colEmailReminder, Me.colPhoneReminder, Me.colInactive, Me.colPrivacyFormSigned, Me.colPractitioner, Me.colGender, Me.colMailingList, Me.colNotes, Me.colRedFlag, Me.colRedFlagNote, Me.colMedicareNo, Me.colMedicareReferenceNumber, Me.colMedicareExpiry, Me.colClientFirstLastName, Me.colHealthFund, Me.colHealthFundMemberID, Me.colDVANumber})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colClientGUID
        '
        Me.colClientGUID.AppearanceHeader.Options.UseTextOptions = True
        Me.colClientGUID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientGUID.Caption = "ID"
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        '
        'colFirstName
        '
        Me.colFirstName.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirstName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirstName.Caption = "First Name"
        Me.colFirstName.FieldName = "FirstName"
        Me.colFirstName.Name = "colFirstName"
        Me.colFirstName.Visible = True
        Me.colFirstName.VisibleIndex = 0
        '
        'colLastName
        '
        Me.colLastName.AppearanceHeader.Options.UseTextOptions = True
        Me.colLastName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLastName.Caption = "Last Name"
        Me.colLastName.FieldName = "LastName"
        Me.colLastName.Name = "colLastName"
        Me.colLastName.Visible = True
        Me.colLastName.VisibleIndex = 1
        '
        'colPreferredName
        '
        Me.colPreferredName.AppearanceHeader.Options.UseTextOptions = True
        Me.colPreferredName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPreferredName.Caption = "Preferred Name"
        Me.colPreferredName.FieldName = "PreferredName"
        Me.colPreferredName.Name = "colPreferredName"
        Me.colPreferredName.Visible = True
        Me.colPreferredName.VisibleIndex = 2
        '
        'colFriendlyClientID
        '
        Me.colFriendlyClientID.AppearanceCell.Options.UseTextOptions = True
        Me.colFriendlyClientID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFriendlyClientID.AppearanceHeader.Options.UseTextOptions = True
        Me.colFriendlyClientID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFriendlyClientID.Caption = "FriendlyClientID"
        Me.colFriendlyClientID.FieldName = "FriendlyClientID"
        Me.colFriendlyClientID.Name = "colFriendlyClientID"
        Me.colFriendlyClientID.Visible = True
        Me.colFriendlyClientID.VisibleIndex = 3
        '
        'colDOB
        '
        Me.colDOB.AppearanceCell.Options.UseTextOptions = True
        Me.colDOB.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDOB.AppearanceHeader.Options.UseTextOptions = True
        Me.colDOB.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDOB.Caption = "Birth Date"
        Me.colDOB.FieldName = "DateOfBirth"
        Me.colDOB.Name = "colDOB"
        Me.colDOB.Visible = True
        Me.colDOB.VisibleIndex = 4
        '
        'colSMSReminder
        '
        Me.colSMSReminder.AppearanceCell.Options.UseTextOptions = True
        Me.colSMSReminder.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSMSReminder.AppearanceHeader.Options.UseTextOptions = True
        Me.colSMSReminder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSMSReminder.Caption = "SMS Reminder"
        Me.colSMSReminder.FieldName = "SMS_Reminder"
        Me.colSMSReminder.Name = "colSMSReminder"
        Me.colSMSReminder.Visible = True
        Me.colSMSReminder.VisibleIndex = 5
        '
        'colEmailReminder
        '
        Me.colEmailReminder.AppearanceCell.Options.UseTextOptions = True
        Me.colEmailReminder.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEmailReminder.AppearanceHeader.Options.UseTextOptions = True
        Me.colEmailReminder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEmailReminder.Caption = "Email Reminder"
        Me.colEmailReminder.FieldName = "Email_Reminder"
        Me.colEmailReminder.Name = "colEmailReminder"
        Me.colEmailReminder.Visible = True
        Me.colEmailReminder.VisibleIndex = 6
        '
        'colPhoneReminder
        '
        Me.colPhoneReminder.AppearanceCell.Options.UseTextOptions = True
        Me.colPhoneReminder.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhoneReminder.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhoneReminder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhoneReminder.Caption = "Phone Reminder"
        Me.colPhoneReminder.FieldName = "Phone_Reminder"
        Me.colPhoneReminder.Name = "colPhoneReminder"
        Me.colPhoneReminder.Visible = True
        Me.colPhoneReminder.VisibleIndex = 7
        '
        'colInactive
        '
        Me.colInactive.AppearanceCell.Options.UseTextOptions = True
        Me.colInactive.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInactive.AppearanceHeader.Options.UseTextOptions = True
        Me.colInactive.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInactive.Caption = "Inactive"
        Me.colInactive.FieldName = "Deceased"
        Me.colInactive.Name = "colInactive"
        Me.colInactive.Visible = True
        Me.colInactive.VisibleIndex = 8
        '
        'colPrivacyFormSigned
        '
        Me.colPrivacyFormSigned.AppearanceCell.Options.UseTextOptions = True
        Me.colPrivacyFormSigned.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPrivacyFormSigned.AppearanceHeader.Options.UseTextOptions = True
        Me.colPrivacyFormSigned.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPrivacyFormSigned.Caption = "Privacy Form Signed"
        Me.colPrivacyFormSigned.FieldName = "PrivacyFormSigned"
        Me.colPrivacyFormSigned.Name = "colPrivacyFormSigned"
        Me.colPrivacyFormSigned.Visible = True
        Me.colPrivacyFormSigned.VisibleIndex = 9
        '
        'colPractitioner
        '
        Me.colPractitioner.AppearanceHeader.Options.UseTextOptions = True
        Me.colPractitioner.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPractitioner.Caption = "Practitioner"
        Me.colPractitioner.ColumnEdit = Me.repoPractitionerLUE
        Me.colPractitioner.FieldName = "ClientPractitionerID"
        Me.colPractitioner.Name = "colPractitioner"
        Me.colPractitioner.OptionsColumn.AllowEdit = False
        Me.colPractitioner.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colPractitioner.Visible = True
        Me.colPractitioner.VisibleIndex = 10
        '
        'repoPractitionerLUE
        '
        Me.repoPractitionerLUE.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.repoPractitionerLUE.AutoHeight = False
        Me.repoPractitionerLUE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoPractitionerLUE.Name = "repoPractitionerLUE"
        Me.repoPractitionerLUE.NullText = ""
        Me.repoPractitionerLUE.NullValuePrompt = "Choose..."
        Me.repoPractitionerLUE.NullValuePromptShowForEmptyValue = True
        '
        'colGender
        '
        Me.colGender.AppearanceCell.Options.UseTextOptions = True
        Me.colGender.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGender.AppearanceHeader.Options.UseTextOptions = True
        Me.colGender.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGender.Caption = "Gender"
        Me.colGender.FieldName = "Gender"
        Me.colGender.Name = "colGender"
        Me.colGender.Visible = True
        Me.colGender.VisibleIndex = 11
        '
        'colMailingList
        '
        Me.colMailingList.AppearanceCell.Options.UseTextOptions = True
        Me.colMailingList.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMailingList.AppearanceHeader.Options.UseTextOptions = True
        Me.colMailingList.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMailingList.Caption = "Mailing List"
        Me.colMailingList.FieldName = "MailingList"
        Me.colMailingList.Name = "colMailingList"
        Me.colMailingList.Visible = True
        Me.colMailingList.VisibleIndex = 12
        '
        'colNotes
        '
        Me.colNotes.AppearanceHeader.Options.UseTextOptions = True
        Me.colNotes.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNotes.Caption = "Notes"
        Me.colNotes.FieldName = "Notes"
        Me.colNotes.Name = "colNotes"
        Me.colNotes.Visible = True
        Me.colNotes.VisibleIndex = 13
        '
        'colRedFlag
        '
        Me.colRedFlag.AppearanceCell.Options.UseTextOptions = True
        Me.colRedFlag.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRedFlag.AppearanceHeader.Options.UseTextOptions = True
        Me.colRedFlag.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRedFlag.Caption = "Red Flag"
        Me.colRedFlag.FieldName = "RedFlag"
        Me.colRedFlag.Name = "colRedFlag"
        Me.colRedFlag.Visible = True
        Me.colRedFlag.VisibleIndex = 14
        '
        'colRedFlagNote
        '
        Me.colRedFlagNote.AppearanceHeader.Options.UseTextOptions = True
        Me.colRedFlagNote.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRedFlagNote.Caption = "Red Flag Note"
        Me.colRedFlagNote.ColumnEdit = Me.RepositoryItemMemoExEdit1
        Me.colRedFlagNote.FieldName = "RedFlagNote"
        Me.colRedFlagNote.Name = "colRedFlagNote"
        Me.colRedFlagNote.Visible = True
        Me.colRedFlagNote.VisibleIndex = 15
        '
        'RepositoryItemMemoExEdit1
        '
        Me.RepositoryItemMemoExEdit1.AutoHeight = False
        Me.RepositoryItemMemoExEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemMemoExEdit1.Name = "RepositoryItemMemoExEdit1"
        '
        'colMedicareNo
        '
        Me.colMedicareNo.Caption = "Medicare No"
        Me.colMedicareNo.FieldName = "MedicareNo"
        Me.colMedicareNo.Name = "colMedicareNo"
        Me.colMedicareNo.Visible = True
        Me.colMedicareNo.VisibleIndex = 17
        '
        'colMedicareReferenceNumber
        '
        Me.colMedicareReferenceNumber.Caption = "Medicare IRN"
        Me.colMedicareReferenceNumber.FieldName = "MedicareReferenceNumber"
        Me.colMedicareReferenceNumber.Name = "colMedicareReferenceNumber"
        Me.colMedicareReferenceNumber.Visible = True
        Me.colMedicareReferenceNumber.VisibleIndex = 18
        '
        'colMedicareExpiry
        '
        Me.colMedicareExpiry.Caption = "Medicare Expiry"
        Me.colMedicareExpiry.ColumnEdit = Me.txtMedicareExpiry
        Me.colMedicareExpiry.FieldName = "MedicareExpiry"
        Me.colMedicareExpiry.Name = "colMedicareExpiry"
        Me.colMedicareExpiry.Visible = True
        Me.colMedicareExpiry.VisibleIndex = 16
        '
        'colClientFirstLastName
        '
        Me.colClientFirstLastName.AppearanceHeader.Options.UseTextOptions = True
        Me.colClientFirstLastName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientFirstLastName.Caption = "Full Name"
        Me.colClientFirstLastName.FieldName = "ClientFirstLastName"
        Me.colClientFirstLastName.Name = "colClientFirstLastName"
        '
        'colHealthFund
        '
        Me.colHealthFund.Caption = "Health Fund"
        Me.colHealthFund.ColumnEdit = Me.ddHealthFunds
        Me.colHealthFund.FieldName = "HealthFundGUID"
        Me.colHealthFund.Name = "colHealthFund"
        Me.colHealthFund.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colHealthFund.Visible = True
        Me.colHealthFund.VisibleIndex = 20
        '
        'colHealthFundMemberID
        '
        Me.colHealthFundMemberID.Caption = "Health Fund MemberID"
        Me.colHealthFundMemberID.FieldName = "HealthFundMemberID"
        Me.colHealthFundMemberID.Name = "colHealthFundMemberID"
        Me.colHealthFundMemberID.Visible = True
        Me.colHealthFundMemberID.VisibleIndex = 19
        '
        'colDVANumber
        '
        Me.colDVANumber.Caption = "DVA Number"
        Me.colDVANumber.FieldName = "DVANumber"
        Me.colDVANumber.Name = "colDVANumber"
        Me.colDVANumber.OptionsColumn.ShowInCustomizationForm = False
        '
        'txtMedicareExpiry
        '
        Me.txtMedicareExpiry.AutoHeight = False
        Me.txtMedicareExpiry.Mask.EditMask = "00/00"
        Me.txtMedicareExpiry.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.txtMedicareExpiry.Mask.UseMaskAsDisplayFormat = True
        Me.txtMedicareExpiry.Name = "txtMedicareExpiry"
        '
        'ddHealthFunds
        '
        Me.ddHealthFunds.AutoHeight = False
        Me.ddHealthFunds.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddHealthFunds.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFundGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFund_", "Health Fund", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Utils.DefaultBoolean.[True])})
        Me.ddHealthFunds.Name = "ddHealthFunds"
        Me.ddHealthFunds.NullText = ""
        Me.ddHealthFunds.ShowHeader = False
        '
        'ClientBulkEditView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ClientBulkEditView"
        Me.Size = New System.Drawing.Size(1089, 574)
        CType(Me.chkFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoPractitionerLUE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMedicareExpiry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddHealthFunds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents dteTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btnGetData As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dteFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirstName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPreferredName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFriendlyClientID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDOB As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSMSReminder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailReminder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneReminder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInactive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPrivacyFormSigned As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPractitioner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGender As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMailingList As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNotes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRedFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRedFlagNote As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientFirstLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents repoPractitionerLUE As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemMemoExEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents colMedicareNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicareReferenceNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicareExpiry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHealthFund As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHealthFundMemberID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDVANumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtMedicareExpiry As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ddHealthFunds As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

End Class
