Partial Class ATAPS_Main
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup4.Text = "Referred for which strategies"
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 172)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(605, 143)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup9
        '
        Me.LayoutControlGroup9.CustomizationFormText = "ATAPS - CBT"
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup11})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup9.Text = "ATAPS - CBT"
        '
        'LayoutControlGroup11
        '
        Me.LayoutControlGroup11.CustomizationFormText = "Cognitive-behavioural therapy (CBT)"
        Me.LayoutControlGroup11.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForst_cbt_behaviour, Me.ItemForst_cbt_cognitive, Me.ItemForst_cbt_relaxation, Me.ItemForst_cbt_skills, Me.ItemForst_cbt_other, Me.EmptySpaceItem11})
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup11.Text = "Cognitive-behavioural therapy (CBT)"
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 188)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(605, 127)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup10
        '
        Me.LayoutControlGroup10.CustomizationFormText = "ATAPS - Medications"
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup10.Text = "ATAPS - Medications"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemFormed_benzo, Me.ItemFormed_antidep, Me.ItemFormed_pheno, Me.ItemFormed_mood})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup3.Text = "Receiving Psychotropic Medication"
        '
        'ClientBindingSource
        '
        Me.ClientBindingSource.DataSource = Me.XpClient
        Me.XpClient.ObjectType = GetType(vellaLix.Data.Client)
        '
        'ATAPS_Other_Lang
        '
        Me.ATAPS_Other_Lang.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "lang_other", True))
        Me.ATAPS_Other_Lang.Location = New System.Drawing.Point(131, 130)
        Me.ATAPS_Other_Lang.Name = "ATAPS_Other_Lang"
        Me.ATAPS_Other_Lang.Size = New System.Drawing.Size(320, 18)
        Me.ATAPS_Other_Lang.StyleController = Me.LayoutControl1
        Me.ATAPS_Other_Lang.TabIndex = 7
        '
        'txtPatientKey
        '
        Me.txtPatientKey.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "FriendlyClientID", True))
        Me.txtPatientKey.Enabled = False
        Me.txtPatientKey.Location = New System.Drawing.Point(131, 46)
        Me.txtPatientKey.Name = "txtPatientKey"
        Me.txtPatientKey.Size = New System.Drawing.Size(198, 20)
        Me.txtPatientKey.StyleController = Me.LayoutControl1
        Me.txtPatientKey.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(904, 495)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.grpReferral
        Me.TabbedControlGroup1.SelectedTabPageIndex = 1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(884, 475)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpPatient, Me.grpReferral})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'grpReferral
        '
        Me.grpReferral.CustomizationFormText = "Referral"
        Me.grpReferral.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ReferralMainLayoutItem, Me.LayoutControlItem11, Me.SplitterItem1, Me.LayoutControlItem8})
        Me.grpReferral.Location = New System.Drawing.Point(0, 0)
        Me.grpReferral.Name = "grpReferral"
        Me.grpReferral.OptionsItemText.TextToControlDistance = 5
        Me.grpReferral.Size = New System.Drawing.Size(860, 429)
        Me.grpReferral.Text = "Referral"
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(177, 0)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(6, 429)
        '
        'grpPatient
        '
        Me.grpPatient.CustomizationFormText = "Patient"
        Me.grpPatient.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.EmptySpaceItem8})
        Me.grpPatient.Location = New System.Drawing.Point(0, 0)
        Me.grpPatient.Name = "grpPatient"
        Me.grpPatient.OptionsItemText.TextToControlDistance = 5
        Me.grpPatient.Size = New System.Drawing.Size(860, 429)
        Me.grpPatient.Text = "Patient"
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 349)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(860, 80)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(431, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(429, 30)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(309, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(551, 24)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(309, 54)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(551, 30)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(431, 84)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(429, 22)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(431, 106)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(429, 30)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(431, 136)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(429, 106)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(431, 242)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(429, 107)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'AtapS_referrer_type1
        '
        Me.AtapS_referrer_type1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "referrer_type", True))
        Me.AtapS_referrer_type1.EditValue = ""
        Me.AtapS_referrer_type1.Location = New System.Drawing.Point(392, 96)
        Me.AtapS_referrer_type1.Name = "AtapS_referrer_type1"
        Me.AtapS_referrer_type1.Size = New System.Drawing.Size(245, 21)
        Me.AtapS_referrer_type1.TabIndex = 81
        '
        'RbYesNoUnknown5
        '
        Me.RbYesNoUnknown5.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "previous_care", True))
        Me.RbYesNoUnknown5.EditValue = ""
        Me.RbYesNoUnknown5.Location = New System.Drawing.Point(146, 77)
        Me.RbYesNoUnknown5.Name = "RbYesNoUnknown5"
        Me.RbYesNoUnknown5.Size = New System.Drawing.Size(230, 26)
        Me.RbYesNoUnknown5.TabIndex = 57
        '
        'AtapS_referral_type1
        '
        Me.AtapS_referral_type1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "referral_type", True))
        Me.AtapS_referral_type1.EditValue = ""
        Me.AtapS_referral_type1.Location = New System.Drawing.Point(146, 46)
        Me.AtapS_referral_type1.Name = "AtapS_referral_type1"
        Me.AtapS_referral_type1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AtapS_referral_type1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2010-11 Floods and Cyclone Yasi", "2010-11 Floods and Cyclone Yasi", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2010-11 Floods and Cyclone Yasi", "2010-11 Floods and Cyclone Yasi", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1)})
        Me.AtapS_referral_type1.Size = New System.Drawing.Size(230, 20)
        Me.AtapS_referral_type1.StyleController = Me.DataLayoutControl1
        Me.AtapS_referral_type1.TabIndex = 56
        '
        'RbYesNoUnknown4
        '
        Me.RbYesNoUnknown4.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "low_income", True))
        Me.RbYesNoUnknown4.EditValue = ""
        Me.RbYesNoUnknown4.Location = New System.Drawing.Point(146, 137)
        Me.RbYesNoUnknown4.Name = "RbYesNoUnknown4"
        Me.RbYesNoUnknown4.Size = New System.Drawing.Size(230, 26)
        Me.RbYesNoUnknown4.TabIndex = 53
        '
        'RbYesNoUnknown3
        '
        Me.RbYesNoUnknown3.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "lives_alone", True))
        Me.RbYesNoUnknown3.EditValue = ""
        Me.RbYesNoUnknown3.Location = New System.Drawing.Point(146, 107)
        Me.RbYesNoUnknown3.Name = "RbYesNoUnknown3"
        Me.RbYesNoUnknown3.Size = New System.Drawing.Size(230, 26)
        Me.RbYesNoUnknown3.TabIndex = 52
        '
        'AtapS_conclusion1
        '
        Me.AtapS_conclusion1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "conclusion", True))
        Me.AtapS_conclusion1.EditValue = ""
        Me.AtapS_conclusion1.Location = New System.Drawing.Point(146, 225)
        Me.AtapS_conclusion1.Name = "AtapS_conclusion1"
        Me.AtapS_conclusion1.Size = New System.Drawing.Size(230, 26)
        Me.AtapS_conclusion1.TabIndex = 51
        '
        'AtapS_education1
        '
        Me.AtapS_education1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "education", True))
        Me.AtapS_education1.EditValue = "0"
        Me.AtapS_education1.Location = New System.Drawing.Point(146, 167)
        Me.AtapS_education1.Name = "AtapS_education1"
        Me.AtapS_education1.Size = New System.Drawing.Size(230, 26)
        Me.AtapS_education1.TabIndex = 50
        '
        'ddPostcode
        '
        Me.ddPostcode.AutoHeight = False
        Me.ddPostcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPostcode.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PostcodeGUID", "PostcodeGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Suburb", "Suburb")})
        Me.ddPostcode.DisplayMember = "Suburb"
        Me.ddPostcode.Name = "ddPostcode"
        Me.ddPostcode.ValueMember = "PostcodeGUID"
        '
        'colReferrerPostcodeGUID
        '
        Me.colReferrerPostcodeGUID.Caption = "Suburb"
        Me.colReferrerPostcodeGUID.ColumnEdit = Me.ddPostcode
        Me.colReferrerPostcodeGUID.FieldName = "Postcode!Key"
        Me.colReferrerPostcodeGUID.Name = "colReferrerPostcodeGUID"
        Me.colReferrerPostcodeGUID.Visible = True
        Me.colReferrerPostcodeGUID.VisibleIndex = 3
        '
        'ItemForReferrerGUID
        '
        Me.ItemForReferrerGUID.Control = Me.ReferrerGUIDTextEdit
        Me.ItemForReferrerGUID.CustomizationFormText = "Referrer"
        Me.ItemForReferrerGUID.Location = New System.Drawing.Point(0, 23)
        Me.ItemForReferrerGUID.Name = "ItemForReferrerGUID"
        Me.ItemForReferrerGUID.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferrerGUID.Text = "Referrer"
        Me.ItemForReferrerGUID.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferrerGUID.TextToControlDistance = 5
        '
        'ItemForReferralReasonGUID
        '
        Me.ItemForReferralReasonGUID.Control = Me.ReferralReasonGUIDTextEdit
        Me.ItemForReferralReasonGUID.CustomizationFormText = "Referral Reason"
        Me.ItemForReferralReasonGUID.Location = New System.Drawing.Point(0, 47)
        Me.ItemForReferralReasonGUID.Name = "ItemForReferralReasonGUID"
        Me.ItemForReferralReasonGUID.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferralReasonGUID.Text = "Referral Reason"
        Me.ItemForReferralReasonGUID.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralReasonGUID.TextToControlDistance = 5
        '
        'ItemForReferralDate
        '
        Me.ItemForReferralDate.Control = Me.ReferralDateDateEdit
        Me.ItemForReferralDate.CustomizationFormText = "Referral Date"
        Me.ItemForReferralDate.Location = New System.Drawing.Point(0, 71)
        Me.ItemForReferralDate.Name = "ItemForReferralDate"
        Me.ItemForReferralDate.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferralDate.Text = "Referral Date"
        Me.ItemForReferralDate.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralDate.TextToControlDistance = 5
        '
        'ItemForReferralDetails
        '
        Me.ItemForReferralDetails.Control = Me.ReferralDetailsTextEdit
        Me.ItemForReferralDetails.CustomizationFormText = "Referral Details (Notes)"
        Me.ItemForReferralDetails.Location = New System.Drawing.Point(0, 95)
        Me.ItemForReferralDetails.Name = "ItemForReferralDetails"
        Me.ItemForReferralDetails.Size = New System.Drawing.Size(346, 89)
        Me.ItemForReferralDetails.Text = "Referral Details (Notes)"
        Me.ItemForReferralDetails.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralDetails.TextToControlDistance = 5
        '
        'ItemForReferralDurationMonths
        '
        Me.ItemForReferralDurationMonths.Control = Me.ReferralDurationMonthsSpinEdit
        Me.ItemForReferralDurationMonths.CustomizationFormText = "Referral Duration Months"
        Me.ItemForReferralDurationMonths.Location = New System.Drawing.Point(0, 184)
        Me.ItemForReferralDurationMonths.Name = "ItemForReferralDurationMonths"
        Me.ItemForReferralDurationMonths.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferralDurationMonths.Text = "Duration Months"
        Me.ItemForReferralDurationMonths.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralDurationMonths.TextToControlDistance = 5
        '
        'ItemForReferralDurationNoOfVisits
        '
        Me.ItemForReferralDurationNoOfVisits.Control = Me.ReferralDurationNoOfVisitsSpinEdit
        Me.ItemForReferralDurationNoOfVisits.CustomizationFormText = "Referral Duration No Of Visits"
        Me.ItemForReferralDurationNoOfVisits.Location = New System.Drawing.Point(0, 208)
        Me.ItemForReferralDurationNoOfVisits.Name = "ItemForReferralDurationNoOfVisits"
        Me.ItemForReferralDurationNoOfVisits.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferralDurationNoOfVisits.Text = "Duration No Of Visits"
        Me.ItemForReferralDurationNoOfVisits.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralDurationNoOfVisits.TextToControlDistance = 5
        '
        'ItemForEAPReferralNumber
        '
        Me.ItemForEAPReferralNumber.Control = Me.EAPReferralNumberTextEdit
        Me.ItemForEAPReferralNumber.CustomizationFormText = "EAP Referral Number"
        Me.ItemForEAPReferralNumber.Location = New System.Drawing.Point(0, 232)
        Me.ItemForEAPReferralNumber.Name = "ItemForEAPReferralNumber"
        Me.ItemForEAPReferralNumber.Size = New System.Drawing.Size(346, 24)
        Me.ItemForEAPReferralNumber.Text = "EAP Referral Number"
        Me.ItemForEAPReferralNumber.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForEAPReferralNumber.TextToControlDistance = 5
        '
        'ItemForEAPReferralQtyUsed
        '
        Me.ItemForEAPReferralQtyUsed.Control = Me.EAPReferralQtyUsedSpinEdit
        Me.ItemForEAPReferralQtyUsed.CustomizationFormText = "EAP Referral Qty Used"
        Me.ItemForEAPReferralQtyUsed.Location = New System.Drawing.Point(0, 256)
        Me.ItemForEAPReferralQtyUsed.Name = "ItemForEAPReferralQtyUsed"
        Me.ItemForEAPReferralQtyUsed.Size = New System.Drawing.Size(346, 24)
        Me.ItemForEAPReferralQtyUsed.Text = "EAP Referral Qty Used"
        Me.ItemForEAPReferralQtyUsed.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForEAPReferralQtyUsed.TextToControlDistance = 5
        '
        'ItemForReferralOrderNo
        '
        Me.ItemForReferralOrderNo.Control = Me.ReferralOrderNoTextEdit
        Me.ItemForReferralOrderNo.CustomizationFormText = "Referral Order No"
        Me.ItemForReferralOrderNo.Location = New System.Drawing.Point(0, 280)
        Me.ItemForReferralOrderNo.Name = "ItemForReferralOrderNo"
        Me.ItemForReferralOrderNo.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferralOrderNo.Text = "Referral Order No"
        Me.ItemForReferralOrderNo.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralOrderNo.TextToControlDistance = 5
        '
        'ItemForReferralATAPSNo
        '
        Me.ItemForReferralATAPSNo.Control = Me.ReferralATAPSNoTextEdit
        Me.ItemForReferralATAPSNo.CustomizationFormText = "Referral ATAPS No"
        Me.ItemForReferralATAPSNo.Location = New System.Drawing.Point(0, 304)
        Me.ItemForReferralATAPSNo.Name = "ItemForReferralATAPSNo"
        Me.ItemForReferralATAPSNo.Size = New System.Drawing.Size(346, 24)
        Me.ItemForReferralATAPSNo.Text = "Referral ATAPS No"
        Me.ItemForReferralATAPSNo.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForReferralATAPSNo.TextToControlDistance = 5
        '
        'ItemForIsCurrentReferral
        '
        Me.ItemForIsCurrentReferral.Control = Me.IsCurrentReferralCheckEdit
        Me.ItemForIsCurrentReferral.CustomizationFormText = "Current Referral"
        Me.ItemForIsCurrentReferral.Location = New System.Drawing.Point(0, 0)
        Me.ItemForIsCurrentReferral.Name = "ItemForIsCurrentReferral"
        Me.ItemForIsCurrentReferral.Size = New System.Drawing.Size(346, 23)
        Me.ItemForIsCurrentReferral.Text = "Current Referral"
        Me.ItemForIsCurrentReferral.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForIsCurrentReferral.TextToControlDistance = 5
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.RbYesNoUnknown3
        Me.LayoutControlItem15.CustomizationFormText = "Lives Alone"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 61)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(256, 30)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(356, 30)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.Text = "Lives Alone"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.RbYesNoUnknown4
        Me.LayoutControlItem16.CustomizationFormText = "Low income"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 91)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(256, 30)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(356, 30)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Text = "Low income"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem16.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.AtapS_education1
        Me.LayoutControlItem13.CustomizationFormText = "Education"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 121)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(256, 30)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(356, 30)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = "Education"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'ItemForadditional_sessions
        '
        Me.ItemForadditional_sessions.Control = Me.additional_sessionsCheckEdit
        Me.ItemForadditional_sessions.CustomizationFormText = "Additional Sessions"
        Me.ItemForadditional_sessions.Location = New System.Drawing.Point(0, 151)
        Me.ItemForadditional_sessions.MaxSize = New System.Drawing.Size(0, 28)
        Me.ItemForadditional_sessions.MinSize = New System.Drawing.Size(269, 28)
        Me.ItemForadditional_sessions.Name = "ItemForadditional_sessions"
        Me.ItemForadditional_sessions.Size = New System.Drawing.Size(356, 28)
        Me.ItemForadditional_sessions.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ItemForadditional_sessions.Text = "Additional Sessions"
        Me.ItemForadditional_sessions.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForadditional_sessions.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.AtapS_conclusion1
        Me.LayoutControlItem14.CustomizationFormText = "Conclusion"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 179)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(256, 30)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(356, 30)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "Conclusion"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.AtapS_referral_type1
        Me.LayoutControlItem9.CustomizationFormText = "Referral Type"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(279, 30)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(356, 31)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "ATAPS Referral Type"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.RbYesNoUnknown5
        Me.LayoutControlItem10.CustomizationFormText = "Prior Mental Health Care"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(279, 30)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
    End Sub

End Class
