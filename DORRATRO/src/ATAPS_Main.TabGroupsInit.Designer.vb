Partial Class ATAPS_Main
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.ReferralOrderNoTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralOrderNoTextEdit.TabIndex = 16
        Me.ReferralATAPSNoTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralATAPSNo", True))
        Me.ReferralATAPSNoTextEdit.Location = New System.Drawing.Point(146, 350)
        Me.ReferralATAPSNoTextEdit.Name = "ReferralATAPSNoTextEdit"
        Me.ReferralATAPSNoTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.ReferralATAPSNoTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralATAPSNoTextEdit.TabIndex = 17
        Me.additional_sessionsCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "additional_sessions", True))
        Me.additional_sessionsCheckEdit.Location = New System.Drawing.Point(146, 197)
        Me.additional_sessionsCheckEdit.Name = "additional_sessionsCheckEdit"
        Me.additional_sessionsCheckEdit.Properties.Caption = ""
        Me.additional_sessionsCheckEdit.Size = New System.Drawing.Size(230, 19)
        Me.additional_sessionsCheckEdit.StyleController = Me.DataLayoutControl1
        Me.additional_sessionsCheckEdit.TabIndex = 23
        Me.icd_unknownCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_unknown", True))
        Me.icd_unknownCheckEdit.Location = New System.Drawing.Point(36, 193)
        Me.icd_unknownCheckEdit.Name = "icd_unknownCheckEdit"
        Me.icd_unknownCheckEdit.Properties.Caption = "Unknown"
        Me.icd_unknownCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.icd_unknownCheckEdit.StyleController = Me.DataLayoutControl1
        Me.icd_unknownCheckEdit.TabIndex = 61
        Me.icd_f1CheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_f1", True))
        Me.icd_f1CheckEdit.Location = New System.Drawing.Point(36, 78)
        Me.icd_f1CheckEdit.Name = "icd_f1CheckEdit"
        Me.icd_f1CheckEdit.Properties.Caption = "F1 Alcohol && Drug Use"
        Me.icd_f1CheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.icd_f1CheckEdit.StyleController = Me.DataLayoutControl1
        Me.icd_f1CheckEdit.TabIndex = 62
        Me.icd_f2CheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_f2", True))
        Me.icd_f2CheckEdit.Location = New System.Drawing.Point(36, 101)
        Me.icd_f2CheckEdit.Name = "icd_f2CheckEdit"
        Me.icd_f2CheckEdit.Properties.Caption = "F2 - Psychotic Disorders"
        Me.icd_f2CheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.icd_f2CheckEdit.StyleController = Me.DataLayoutControl1
        Me.icd_f2CheckEdit.TabIndex = 63
        Me.icd_f3CheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_f3", True))
        Me.icd_f3CheckEdit.Location = New System.Drawing.Point(36, 124)
        Me.icd_f3CheckEdit.Name = "icd_f3CheckEdit"
        Me.icd_f3CheckEdit.Properties.Caption = "F3 - Depression"
        Me.icd_f3CheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.icd_f3CheckEdit.StyleController = Me.DataLayoutControl1
        Me.icd_f3CheckEdit.TabIndex = 64
        Me.icd_f4CheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_f4", True))
        Me.icd_f4CheckEdit.Location = New System.Drawing.Point(36, 147)
        Me.icd_f4CheckEdit.Name = "icd_f4CheckEdit"
        Me.icd_f4CheckEdit.Properties.Caption = "F4 - Anxiety Disorders"
        Me.icd_f4CheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.icd_f4CheckEdit.StyleController = Me.DataLayoutControl1
        Me.icd_f4CheckEdit.TabIndex = 65
        Me.icd_f5CheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_f5", True))
        Me.icd_f5CheckEdit.Location = New System.Drawing.Point(36, 170)
        Me.icd_f5CheckEdit.Name = "icd_f5CheckEdit"
        Me.icd_f5CheckEdit.Properties.Caption = "F5 - Unexplained Somatic"
        Me.icd_f5CheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.icd_f5CheckEdit.StyleController = Me.DataLayoutControl1
        Me.icd_f5CheckEdit.TabIndex = 66
        Me.st_diagnosisCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_diagnosis", True))
        Me.st_diagnosisCheckEdit.Location = New System.Drawing.Point(36, 78)
        Me.st_diagnosisCheckEdit.Name = "st_diagnosisCheckEdit"
        Me.st_diagnosisCheckEdit.Properties.Caption = "Diagnostic Assessment"
        Me.st_diagnosisCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_diagnosisCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_diagnosisCheckEdit.TabIndex = 67
        Me.st_psycho_edCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_psycho_ed", True))
        Me.st_psycho_edCheckEdit.Location = New System.Drawing.Point(36, 101)
        Me.st_psycho_edCheckEdit.Name = "st_psycho_edCheckEdit"
        Me.st_psycho_edCheckEdit.Properties.Caption = "Psycho Education"
        Me.st_psycho_edCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_psycho_edCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_psycho_edCheckEdit.TabIndex = 68
        Me.st_cbt_behaviourCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_cbt_behaviour", True))
        Me.st_cbt_behaviourCheckEdit.Location = New System.Drawing.Point(36, 78)
        Me.st_cbt_behaviourCheckEdit.Name = "st_cbt_behaviourCheckEdit"
        Me.st_cbt_behaviourCheckEdit.Properties.Caption = "Behaviour interventions"
        Me.st_cbt_behaviourCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_cbt_behaviourCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_cbt_behaviourCheckEdit.TabIndex = 69
        Me.st_cbt_cognitiveCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_cbt_cognitive", True))
        Me.st_cbt_cognitiveCheckEdit.Location = New System.Drawing.Point(36, 101)
        Me.st_cbt_cognitiveCheckEdit.Name = "st_cbt_cognitiveCheckEdit"
        Me.st_cbt_cognitiveCheckEdit.Properties.Caption = "Cognitive interventions"
        Me.st_cbt_cognitiveCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_cbt_cognitiveCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_cbt_cognitiveCheckEdit.TabIndex = 70
        Me.st_cbt_relaxationCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_cbt_relaxation", True))
        Me.st_cbt_relaxationCheckEdit.Location = New System.Drawing.Point(36, 124)
        Me.st_cbt_relaxationCheckEdit.Name = "st_cbt_relaxationCheckEdit"
        Me.st_cbt_relaxationCheckEdit.Properties.Caption = "Relaxation strategies"
        Me.st_cbt_relaxationCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_cbt_relaxationCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_cbt_relaxationCheckEdit.TabIndex = 71
        Me.st_cbt_skillsCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_cbt_skills", True))
        Me.st_cbt_skillsCheckEdit.Location = New System.Drawing.Point(36, 147)
        Me.st_cbt_skillsCheckEdit.Name = "st_cbt_skillsCheckEdit"
        Me.st_cbt_skillsCheckEdit.Properties.Caption = "Skills training"
        Me.st_cbt_skillsCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_cbt_skillsCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_cbt_skillsCheckEdit.TabIndex = 72
        Me.st_interpersonalCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_interpersonal", True))
        Me.st_interpersonalCheckEdit.Location = New System.Drawing.Point(36, 124)
        Me.st_interpersonalCheckEdit.Name = "st_interpersonalCheckEdit"
        Me.st_interpersonalCheckEdit.Properties.Caption = "Interpersonal Therapy"
        Me.st_interpersonalCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_interpersonalCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_interpersonalCheckEdit.TabIndex = 74
        Me.st_narrativeCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_narrative", True))
        Me.st_narrativeCheckEdit.Location = New System.Drawing.Point(36, 147)
        Me.st_narrativeCheckEdit.Name = "st_narrativeCheckEdit"
        Me.st_narrativeCheckEdit.Properties.Caption = "Narrative Therapy"
        Me.st_narrativeCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.st_narrativeCheckEdit.StyleController = Me.DataLayoutControl1
        Me.st_narrativeCheckEdit.TabIndex = 76
        Me.med_benzoCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "med_benzo", True))
        Me.med_benzoCheckEdit.Location = New System.Drawing.Point(36, 78)
        Me.med_benzoCheckEdit.Name = "med_benzoCheckEdit"
        Me.med_benzoCheckEdit.Properties.Caption = "Benzodiazepines && Antiolytics"
        Me.med_benzoCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.med_benzoCheckEdit.StyleController = Me.DataLayoutControl1
        Me.med_benzoCheckEdit.TabIndex = 77
        Me.med_antidepCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "med_antidep", True))
        Me.med_antidepCheckEdit.Location = New System.Drawing.Point(36, 101)
        Me.med_antidepCheckEdit.Name = "med_antidepCheckEdit"
        Me.med_antidepCheckEdit.Properties.Caption = "Antidepressants"
        Me.med_antidepCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.med_antidepCheckEdit.StyleController = Me.DataLayoutControl1
        Me.med_antidepCheckEdit.TabIndex = 78
        Me.med_moodCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "med_mood", True))
        Me.med_moodCheckEdit.Location = New System.Drawing.Point(36, 147)
        Me.med_moodCheckEdit.Name = "med_moodCheckEdit"
        Me.med_moodCheckEdit.Properties.Caption = "Mood Stabilisers"
        Me.med_moodCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.med_moodCheckEdit.StyleController = Me.DataLayoutControl1
        Me.med_moodCheckEdit.TabIndex = 79
        Me.med_phenoCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "med_pheno", True))
        Me.med_phenoCheckEdit.Location = New System.Drawing.Point(36, 124)
        Me.med_phenoCheckEdit.Name = "med_phenoCheckEdit"
        Me.med_phenoCheckEdit.Properties.Caption = "Phenothiazines && Tranquilisers"
        Me.med_phenoCheckEdit.Size = New System.Drawing.Size(601, 19)
        Me.med_phenoCheckEdit.StyleController = Me.DataLayoutControl1
        Me.med_phenoCheckEdit.TabIndex = 80
        Me.st_otherTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_other", True))
        Me.st_otherTextEdit.Location = New System.Drawing.Point(158, 170)
        Me.st_otherTextEdit.Name = "st_otherTextEdit"
        Me.st_otherTextEdit.Size = New System.Drawing.Size(479, 76)
        Me.st_otherTextEdit.StyleController = Me.DataLayoutControl1
        Me.st_otherTextEdit.TabIndex = 75
        Me.icd_otherTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_other", True))
        Me.icd_otherTextEdit.Location = New System.Drawing.Point(158, 216)
        Me.icd_otherTextEdit.Name = "icd_otherTextEdit"
        Me.icd_otherTextEdit.Size = New System.Drawing.Size(479, 88)
        Me.icd_otherTextEdit.StyleController = Me.DataLayoutControl1
        Me.icd_otherTextEdit.TabIndex = 60
        Me.st_cbt_otherTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_cbt_other", True))
        Me.st_cbt_otherTextEdit.Location = New System.Drawing.Point(158, 170)
        Me.st_cbt_otherTextEdit.Name = "st_cbt_otherTextEdit"
        Me.st_cbt_otherTextEdit.Size = New System.Drawing.Size(479, 92)
        Me.st_cbt_otherTextEdit.StyleController = Me.DataLayoutControl1
        Me.st_cbt_otherTextEdit.TabIndex = 73
        Me.ReferralReasonGUIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralReason!Key", True))
        Me.ReferralReasonGUIDTextEdit.Location = New System.Drawing.Point(146, 93)
        Me.ReferralReasonGUIDTextEdit.Name = "ReferralReasonGUIDTextEdit"
        Me.ReferralReasonGUIDTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferralReasonGUIDTextEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralReasonGUID", "Referral Reason GUID", 116, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralReason_", "Referral Reason", 94, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralReasonAbbreviation", "Referral Reason Abbreviation", 165, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.ReferralReasonGUIDTextEdit.Properties.DataSource = Me.XpReferralReason
        Me.ReferralReasonGUIDTextEdit.Properties.DisplayMember = "ReferralReason_"
        Me.ReferralReasonGUIDTextEdit.Properties.NullText = "Select a Referral Reason"
        Me.ReferralReasonGUIDTextEdit.Properties.NullValuePrompt = "Select a Referral Reason"
        Me.ReferralReasonGUIDTextEdit.Properties.ValueMember = "ReferralReasonGUID"
        Me.ReferralReasonGUIDTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.ReferralReasonGUIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralReasonGUIDTextEdit.TabIndex = 18
        Me.XpReferralReason.ObjectType = GetType(vellaLix.Data.ReferralReason)
        Me.ReferralDurationNoOfVisitsSpinEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralDurationNoOfVisits", True))
        Me.ReferralDurationNoOfVisitsSpinEdit.EditValue = ""
        Me.ReferralDurationNoOfVisitsSpinEdit.Location = New System.Drawing.Point(146, 254)
        Me.ReferralDurationNoOfVisitsSpinEdit.Name = "ReferralDurationNoOfVisitsSpinEdit"
        Me.ReferralDurationNoOfVisitsSpinEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.ReferralDurationNoOfVisitsSpinEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ReferralDurationNoOfVisitsSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.ReferralDurationNoOfVisitsSpinEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralDurationNoOfVisitsSpinEdit.TabIndex = 10
        Me.ReferralDetailsTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralDetails", True))
        Me.ReferralDetailsTextEdit.Location = New System.Drawing.Point(146, 141)
        Me.ReferralDetailsTextEdit.Name = "ReferralDetailsTextEdit"
        Me.ReferralDetailsTextEdit.Size = New System.Drawing.Size(220, 85)
        Me.ReferralDetailsTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralDetailsTextEdit.TabIndex = 7
        Me.ReferralDurationMonthsSpinEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralDurationMonths", True))
        Me.ReferralDurationMonthsSpinEdit.EditValue = ""
        Me.ReferralDurationMonthsSpinEdit.Location = New System.Drawing.Point(146, 230)
        Me.ReferralDurationMonthsSpinEdit.Name = "ReferralDurationMonthsSpinEdit"
        Me.ReferralDurationMonthsSpinEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.ReferralDurationMonthsSpinEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ReferralDurationMonthsSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.ReferralDurationMonthsSpinEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralDurationMonthsSpinEdit.TabIndex = 9
        Me.EAPReferralQtyUsedSpinEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "EAPReferralQtyUsed", True))
        Me.EAPReferralQtyUsedSpinEdit.EditValue = ""
        Me.EAPReferralQtyUsedSpinEdit.Location = New System.Drawing.Point(146, 302)
        Me.EAPReferralQtyUsedSpinEdit.Name = "EAPReferralQtyUsedSpinEdit"
        Me.EAPReferralQtyUsedSpinEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.EAPReferralQtyUsedSpinEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.EAPReferralQtyUsedSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.EAPReferralQtyUsedSpinEdit.StyleController = Me.DataLayoutControl1
        Me.EAPReferralQtyUsedSpinEdit.TabIndex = 15
        Me.ReferrerGUIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "Referrers!Key", True))
        Me.ReferrerGUIDTextEdit.Location = New System.Drawing.Point(146, 69)
        Me.ReferrerGUIDTextEdit.Name = "ReferrerGUIDTextEdit"
        Me.ReferrerGUIDTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferrerGUIDTextEdit.Properties.DataSource = Me.XpReferrers
        Me.ReferrerGUIDTextEdit.Properties.DisplayMember = "ReferrerFullName"
        Me.ReferrerGUIDTextEdit.Properties.NullText = "Select a Referrer"
        Me.ReferrerGUIDTextEdit.Properties.NullValuePrompt = "Select a Referrer"
        Me.ReferrerGUIDTextEdit.Properties.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddPostcode})
        Me.ReferrerGUIDTextEdit.Properties.ValueMember = "ReferrerGUID"
        Me.ReferrerGUIDTextEdit.Properties.View = Me.GridLookUpEdit1View
        Me.ReferrerGUIDTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.ReferrerGUIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerGUIDTextEdit.TabIndex = 19
        Me.XpReferrers.ObjectType = GetType(vellaLix.Data.Referrers)
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReferrerGUID, Me.colReferrerFullName, Me.colReferrerOrganisation, Me.colReferrerAddressLine1, Me.colReferrerPostcodeGUID})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.colReferrerGUID.FieldName = "ReferrerGUID"
        Me.colReferrerGUID.Name = "colReferrerGUID"
        Me.colReferrerFullName.Caption = "Name"
        Me.colReferrerFullName.FieldName = "ReferrerFullName"
        Me.colReferrerFullName.Name = "colReferrerFullName"
        Me.colReferrerFullName.Visible = True
        Me.colReferrerFullName.VisibleIndex = 0
        Me.colReferrerOrganisation.Caption = "Organisation"
        Me.colReferrerOrganisation.FieldName = "ReferrerOrganisation"
        Me.colReferrerOrganisation.Name = "colReferrerOrganisation"
        Me.colReferrerOrganisation.Visible = True
        Me.colReferrerOrganisation.VisibleIndex = 1
        Me.colReferrerAddressLine1.Caption = "Address"
        Me.colReferrerAddressLine1.FieldName = "ReferrerAddressLine1"
        Me.colReferrerAddressLine1.Name = "colReferrerAddressLine1"
        Me.colReferrerAddressLine1.Visible = True
        Me.colReferrerAddressLine1.VisibleIndex = 2
        '
        'ItemForThis
        '
        Me.ItemForThis.Control = Me.ThisTextEdit
        Me.ItemForThis.CustomizationFormText = "This"
        Me.ItemForThis.Location = New System.Drawing.Point(0, 0)
        Me.ItemForThis.Name = "ItemForThis"
        Me.ItemForThis.Size = New System.Drawing.Size(0, 0)
        Me.ItemForThis.Text = "This"
        Me.ItemForThis.TextSize = New System.Drawing.Size(50, 20)
        Me.ItemForThis.TextToControlDistance = 5
        '
        'ItemForEAPReferralQtyRemaining
        '
        Me.ItemForEAPReferralQtyRemaining.Control = Me.EAPReferralQtyRemainingSpinEdit
        Me.ItemForEAPReferralQtyRemaining.CustomizationFormText = "EAP Referral Qty Remaining"
        Me.ItemForEAPReferralQtyRemaining.Location = New System.Drawing.Point(0, 0)
        Me.ItemForEAPReferralQtyRemaining.Name = "ItemForEAPReferralQtyRemaining"
        Me.ItemForEAPReferralQtyRemaining.Size = New System.Drawing.Size(0, 0)
        Me.ItemForEAPReferralQtyRemaining.Text = "EAP Referral Qty Remaining"
        Me.ItemForEAPReferralQtyRemaining.TextSize = New System.Drawing.Size(50, 20)
        Me.ItemForEAPReferralQtyRemaining.TextToControlDistance = 5
        '
        'ItemForReferralGUID
        '
        Me.ItemForReferralGUID.Control = Me.ReferralGUIDTextEdit
        Me.ItemForReferralGUID.CustomizationFormText = "Referral GUID"
        Me.ItemForReferralGUID.Location = New System.Drawing.Point(0, 238)
        Me.ItemForReferralGUID.Name = "ItemForReferralGUID"
        Me.ItemForReferralGUID.Size = New System.Drawing.Size(880, 30)
        Me.ItemForReferralGUID.Text = "Referral GUID"
        Me.ItemForReferralGUID.TextSize = New System.Drawing.Size(50, 20)
        Me.ItemForReferralGUID.TextToControlDistance = 5
        '
        'ItemForInsuranceTypeID
        '
        Me.ItemForInsuranceTypeID.Control = Me.InsuranceTypeIDSpinEdit
        Me.ItemForInsuranceTypeID.CustomizationFormText = "Insurance Type ID"
        Me.ItemForInsuranceTypeID.Location = New System.Drawing.Point(0, 208)
        Me.ItemForInsuranceTypeID.Name = "ItemForInsuranceTypeID"
        Me.ItemForInsuranceTypeID.Size = New System.Drawing.Size(880, 30)
        Me.ItemForInsuranceTypeID.Text = "Insurance Type ID"
        Me.ItemForInsuranceTypeID.TextSize = New System.Drawing.Size(50, 20)
        Me.ItemForInsuranceTypeID.TextToControlDistance = 5
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.TextEdit2
        Me.LayoutControlItem19.CustomizationFormText = "Client"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "ItemForClient!"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.Text = "Client"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem19.TextToControlDistance = 5
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.TextEdit3
        Me.LayoutControlItem20.CustomizationFormText = "Client"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "ItemForClient!Key"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.Text = "Client"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem20.TextToControlDistance = 5
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.OptionsItemText.TextToControlDistance = 5
        Me.Root.Size = New System.Drawing.Size(673, 425)
        Me.Root.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AllowDrawBackground = False
        Me.LayoutControlGroup2.CustomizationFormText = "autoGeneratedGroup0"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "autoGeneratedGroup0"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(653, 405)
        Me.LayoutControlGroup2.Text = "autoGeneratedGroup0"
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.CustomizationFormText = "TabbedControlGroup2"
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup2.Name = "TabbedControlGroup2"
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup5
        Me.TabbedControlGroup2.SelectedTabPageIndex = 0
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(653, 405)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlGroup6, Me.LayoutControlGroup7, Me.LayoutControlGroup8, Me.LayoutControlGroup9, Me.LayoutControlGroup10})
        Me.TabbedControlGroup2.Text = "TabbedControlGroup2"
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Main"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForReferrerGUID, Me.ItemForReferralReasonGUID, Me.ItemForReferralDate, Me.ItemForReferralDetails, Me.ItemForReferralDurationMonths, Me.ItemForReferralDurationNoOfVisits, Me.ItemForEAPReferralNumber, Me.ItemForEAPReferralQtyUsed, Me.ItemForReferralOrderNo, Me.ItemForReferralATAPSNo, Me.ItemForIsCurrentReferral, Me.EmptySpaceItem12, Me.EmptySpaceItem14})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup5.Text = "Main"
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(0, 328)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(346, 31)
        Me.EmptySpaceItem12.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(346, 0)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(283, 359)
        Me.EmptySpaceItem14.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "ATAPS - Details"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem13, Me.ItemForadditional_sessions, Me.LayoutControlItem14, Me.LayoutControlItem9, Me.EmptySpaceItem13, Me.LayoutControlItem10, Me.LayoutControlGroup13})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup6.Text = "ATAPS - Details"
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(0, 209)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(356, 150)
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup13
        '
        Me.LayoutControlGroup13.CustomizationFormText = "Additional data"
        Me.LayoutControlGroup13.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem15, Me.ATAPS_referrer_type_LayoutItem, Me.icd_no_formal_diagnosis_LayoutItem, Me.birth_date_LayoutItem, Me.due_birth_date_LayoutItem, Me.AdditionalStrategy_LayoutControlGroup})
        Me.LayoutControlGroup13.Location = New System.Drawing.Point(356, 0)
        Me.LayoutControlGroup13.Name = "LayoutControlGroup13"
        Me.LayoutControlGroup13.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup13.Size = New System.Drawing.Size(273, 359)
        Me.LayoutControlGroup13.Text = "Additional data"
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.CustomizationFormText = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(0, 227)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(249, 88)
        Me.EmptySpaceItem15.Text = "EmptySpaceItem15"
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'AdditionalStrategy_LayoutControlGroup
        '
        Me.AdditionalStrategy_LayoutControlGroup.CustomizationFormText = "Strategy"
        Me.AdditionalStrategy_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.st_play_therapy_LayoutItem, Me.st_parent_behaviour_LayoutItem, Me.st_family_therapy_LayoutItem})
        Me.AdditionalStrategy_LayoutControlGroup.Location = New System.Drawing.Point(0, 114)
        Me.AdditionalStrategy_LayoutControlGroup.Name = "AdditionalStrategy_LayoutControlGroup"
        Me.AdditionalStrategy_LayoutControlGroup.OptionsItemText.TextToControlDistance = 5
        Me.AdditionalStrategy_LayoutControlGroup.Size = New System.Drawing.Size(249, 113)
        Me.AdditionalStrategy_LayoutControlGroup.Text = "Strategy"
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "ATAPS - ICD-10"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup12})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup7.Text = "ATAPS - ICD-10"
        '
        'LayoutControlGroup12
        '
        Me.LayoutControlGroup12.CustomizationFormText = "LayoutControlGroup12"
        Me.LayoutControlGroup12.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForicd_f1, Me.ItemForicd_f2, Me.ItemForicd_f3, Me.ItemForicd_f4, Me.ItemForicd_f5, Me.ItemForicd_unknown, Me.ItemForicd_other, Me.EmptySpaceItem10})
        Me.LayoutControlGroup12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup12.Name = "LayoutControlGroup12"
        Me.LayoutControlGroup12.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup12.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup12.Text = "ICD-10 Primary Care Diagnostic Categories"
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 230)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(605, 85)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CustomizationFormText = "ATAPS - Strategies"
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(629, 359)
        Me.LayoutControlGroup8.Text = "ATAPS - Strategies"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "Referred for which strategies"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForst_psycho_ed, Me.ItemForst_diagnosis, Me.ItemForst_interpersonal, Me.ItemForst_narrative, Me.ItemForst_other, Me.EmptySpaceItem9})
    End Sub

End Class
