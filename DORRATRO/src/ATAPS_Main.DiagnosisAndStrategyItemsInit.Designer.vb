Partial Class ATAPS_Main
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Size = New System.Drawing.Size(356, 30)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "Prior Mental Health Care"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'ATAPS_referrer_type_LayoutItem
        '
        Me.ATAPS_referrer_type_LayoutItem.Control = Me.AtapS_referrer_type1
        Me.ATAPS_referrer_type_LayoutItem.CustomizationFormText = "ReferrerType"
        Me.ATAPS_referrer_type_LayoutItem.Location = New System.Drawing.Point(0, 0)
        Me.ATAPS_referrer_type_LayoutItem.MaxSize = New System.Drawing.Size(0, 43)
        Me.ATAPS_referrer_type_LayoutItem.MinSize = New System.Drawing.Size(121, 43)
        Me.ATAPS_referrer_type_LayoutItem.Name = "ATAPS_referrer_type_LayoutItem"
        Me.ATAPS_referrer_type_LayoutItem.Size = New System.Drawing.Size(249, 43)
        Me.ATAPS_referrer_type_LayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ATAPS_referrer_type_LayoutItem.Text = "ReferrerType"
        Me.ATAPS_referrer_type_LayoutItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.ATAPS_referrer_type_LayoutItem.TextSize = New System.Drawing.Size(117, 13)
        Me.ATAPS_referrer_type_LayoutItem.TextToControlDistance = 5
        '
        'icd_no_formal_diagnosis_LayoutItem
        '
        Me.icd_no_formal_diagnosis_LayoutItem.Control = Me.icd_no_formal_diagnosis
        Me.icd_no_formal_diagnosis_LayoutItem.CustomizationFormText = "icd_no_formal_diagnosis_LayoutItem"
        Me.icd_no_formal_diagnosis_LayoutItem.Location = New System.Drawing.Point(0, 91)
        Me.icd_no_formal_diagnosis_LayoutItem.Name = "icd_no_formal_diagnosis_LayoutItem"
        Me.icd_no_formal_diagnosis_LayoutItem.Size = New System.Drawing.Size(249, 23)
        Me.icd_no_formal_diagnosis_LayoutItem.Text = "icd_no_formal_diagnosis_LayoutItem"
        Me.icd_no_formal_diagnosis_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.icd_no_formal_diagnosis_LayoutItem.TextToControlDistance = 0
        Me.icd_no_formal_diagnosis_LayoutItem.TextVisible = False
        '
        'birth_date_LayoutItem
        '
        Me.birth_date_LayoutItem.Control = Me.birth_date
        Me.birth_date_LayoutItem.CustomizationFormText = "Child birth date"
        Me.birth_date_LayoutItem.Location = New System.Drawing.Point(0, 67)
        Me.birth_date_LayoutItem.Name = "birth_date_LayoutItem"
        Me.birth_date_LayoutItem.Size = New System.Drawing.Size(249, 24)
        Me.birth_date_LayoutItem.Text = "Child birth date"
        Me.birth_date_LayoutItem.TextSize = New System.Drawing.Size(117, 13)
        Me.birth_date_LayoutItem.TextToControlDistance = 5
        '
        'due_birth_date_LayoutItem
        '
        Me.due_birth_date_LayoutItem.Control = Me.due_birth_date
        Me.due_birth_date_LayoutItem.CustomizationFormText = "Due birth date"
        Me.due_birth_date_LayoutItem.Location = New System.Drawing.Point(0, 43)
        Me.due_birth_date_LayoutItem.Name = "due_birth_date_LayoutItem"
        Me.due_birth_date_LayoutItem.Size = New System.Drawing.Size(249, 24)
        Me.due_birth_date_LayoutItem.Text = "Due birth date"
        Me.due_birth_date_LayoutItem.TextSize = New System.Drawing.Size(117, 13)
        Me.due_birth_date_LayoutItem.TextToControlDistance = 5
        '
        'st_play_therapy_LayoutItem
        '
        Me.st_play_therapy_LayoutItem.Control = Me.st_play_therapy
        Me.st_play_therapy_LayoutItem.CustomizationFormText = "st_play_therapy_LayoutItem"
        Me.st_play_therapy_LayoutItem.Location = New System.Drawing.Point(0, 46)
        Me.st_play_therapy_LayoutItem.Name = "st_play_therapy_LayoutItem"
        Me.st_play_therapy_LayoutItem.Size = New System.Drawing.Size(225, 23)
        Me.st_play_therapy_LayoutItem.Text = "st_play_therapy_LayoutItem"
        Me.st_play_therapy_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.st_play_therapy_LayoutItem.TextToControlDistance = 0
        Me.st_play_therapy_LayoutItem.TextVisible = False
        '
        'st_parent_behaviour_LayoutItem
        '
        Me.st_parent_behaviour_LayoutItem.Control = Me.st_parent_behaviour
        Me.st_parent_behaviour_LayoutItem.CustomizationFormText = "st_parent_behaviour_LayoutItem"
        Me.st_parent_behaviour_LayoutItem.Location = New System.Drawing.Point(0, 23)
        Me.st_parent_behaviour_LayoutItem.Name = "st_parent_behaviour_LayoutItem"
        Me.st_parent_behaviour_LayoutItem.Size = New System.Drawing.Size(225, 23)
        Me.st_parent_behaviour_LayoutItem.Text = "st_parent_behaviour_LayoutItem"
        Me.st_parent_behaviour_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.st_parent_behaviour_LayoutItem.TextToControlDistance = 0
        Me.st_parent_behaviour_LayoutItem.TextVisible = False
        '
        'st_family_therapy_LayoutItem
        '
        Me.st_family_therapy_LayoutItem.Control = Me.st_family_therapy
        Me.st_family_therapy_LayoutItem.CustomizationFormText = "st_family_therapy_LayoutItem"
        Me.st_family_therapy_LayoutItem.Location = New System.Drawing.Point(0, 0)
        Me.st_family_therapy_LayoutItem.Name = "st_family_therapy_LayoutItem"
        Me.st_family_therapy_LayoutItem.Size = New System.Drawing.Size(225, 23)
        Me.st_family_therapy_LayoutItem.Text = "st_family_therapy_LayoutItem"
        Me.st_family_therapy_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.st_family_therapy_LayoutItem.TextToControlDistance = 0
        Me.st_family_therapy_LayoutItem.TextVisible = False
        '
        'ItemForicd_f1
        '
        Me.ItemForicd_f1.Control = Me.icd_f1CheckEdit
        Me.ItemForicd_f1.CustomizationFormText = "icd_f1"
        Me.ItemForicd_f1.Location = New System.Drawing.Point(0, 0)
        Me.ItemForicd_f1.Name = "ItemForicd_f1"
        Me.ItemForicd_f1.Size = New System.Drawing.Size(605, 23)
        Me.ItemForicd_f1.Text = "icd_f1"
        Me.ItemForicd_f1.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForicd_f1.TextToControlDistance = 0
        Me.ItemForicd_f1.TextVisible = False
        '
        'ItemForicd_f2
        '
        Me.ItemForicd_f2.Control = Me.icd_f2CheckEdit
        Me.ItemForicd_f2.CustomizationFormText = "icd_f2"
        Me.ItemForicd_f2.Location = New System.Drawing.Point(0, 23)
        Me.ItemForicd_f2.Name = "ItemForicd_f2"
        Me.ItemForicd_f2.Size = New System.Drawing.Size(605, 23)
        Me.ItemForicd_f2.Text = "icd_f2"
        Me.ItemForicd_f2.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForicd_f2.TextToControlDistance = 0
        Me.ItemForicd_f2.TextVisible = False
        '
        'ItemForicd_f3
        '
        Me.ItemForicd_f3.Control = Me.icd_f3CheckEdit
        Me.ItemForicd_f3.CustomizationFormText = "icd_f3"
        Me.ItemForicd_f3.Location = New System.Drawing.Point(0, 46)
        Me.ItemForicd_f3.Name = "ItemForicd_f3"
        Me.ItemForicd_f3.Size = New System.Drawing.Size(605, 23)
        Me.ItemForicd_f3.Text = "icd_f3"
        Me.ItemForicd_f3.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForicd_f3.TextToControlDistance = 0
        Me.ItemForicd_f3.TextVisible = False
        '
        'ItemForicd_f4
        '
        Me.ItemForicd_f4.Control = Me.icd_f4CheckEdit
        Me.ItemForicd_f4.CustomizationFormText = "icd_f4"
        Me.ItemForicd_f4.Location = New System.Drawing.Point(0, 69)
        Me.ItemForicd_f4.Name = "ItemForicd_f4"
        Me.ItemForicd_f4.Size = New System.Drawing.Size(605, 23)
        Me.ItemForicd_f4.Text = "icd_f4"
        Me.ItemForicd_f4.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForicd_f4.TextToControlDistance = 0
        Me.ItemForicd_f4.TextVisible = False
        '
        'ItemForicd_f5
        '
        Me.ItemForicd_f5.Control = Me.icd_f5CheckEdit
        Me.ItemForicd_f5.CustomizationFormText = "icd_f5"
        Me.ItemForicd_f5.Location = New System.Drawing.Point(0, 92)
        Me.ItemForicd_f5.Name = "ItemForicd_f5"
        Me.ItemForicd_f5.Size = New System.Drawing.Size(605, 23)
        Me.ItemForicd_f5.Text = "icd_f5"
        Me.ItemForicd_f5.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForicd_f5.TextToControlDistance = 0
        Me.ItemForicd_f5.TextVisible = False
        '
        'ItemForicd_unknown
        '
        Me.ItemForicd_unknown.Control = Me.icd_unknownCheckEdit
        Me.ItemForicd_unknown.CustomizationFormText = "icd_unknown"
        Me.ItemForicd_unknown.Location = New System.Drawing.Point(0, 115)
        Me.ItemForicd_unknown.Name = "ItemForicd_unknown"
        Me.ItemForicd_unknown.Size = New System.Drawing.Size(605, 23)
        Me.ItemForicd_unknown.Text = "icd_unknown"
        Me.ItemForicd_unknown.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForicd_unknown.TextToControlDistance = 0
        Me.ItemForicd_unknown.TextVisible = False
        '
        'ItemForicd_other
        '
        Me.ItemForicd_other.Control = Me.icd_otherTextEdit
        Me.ItemForicd_other.CustomizationFormText = "icd_other"
        Me.ItemForicd_other.Location = New System.Drawing.Point(0, 138)
        Me.ItemForicd_other.Name = "ItemForicd_other"
        Me.ItemForicd_other.Size = New System.Drawing.Size(605, 92)
        Me.ItemForicd_other.Text = "Other diagnosis"
        Me.ItemForicd_other.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForicd_other.TextToControlDistance = 5
        '
        'ItemForst_psycho_ed
        '
        Me.ItemForst_psycho_ed.Control = Me.st_psycho_edCheckEdit
        Me.ItemForst_psycho_ed.CustomizationFormText = "st_psycho_ed"
        Me.ItemForst_psycho_ed.Location = New System.Drawing.Point(0, 23)
        Me.ItemForst_psycho_ed.Name = "ItemForst_psycho_ed"
        Me.ItemForst_psycho_ed.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_psycho_ed.Text = "st_psycho_ed"
        Me.ItemForst_psycho_ed.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_psycho_ed.TextToControlDistance = 0
        Me.ItemForst_psycho_ed.TextVisible = False
        '
        'ItemForst_diagnosis
        '
        Me.ItemForst_diagnosis.Control = Me.st_diagnosisCheckEdit
        Me.ItemForst_diagnosis.CustomizationFormText = "st_diagnosis"
        Me.ItemForst_diagnosis.Location = New System.Drawing.Point(0, 0)
        Me.ItemForst_diagnosis.Name = "ItemForst_diagnosis"
        Me.ItemForst_diagnosis.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_diagnosis.Text = "st_diagnosis"
        Me.ItemForst_diagnosis.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_diagnosis.TextToControlDistance = 0
        Me.ItemForst_diagnosis.TextVisible = False
        '
        'ItemForst_interpersonal
        '
        Me.ItemForst_interpersonal.Control = Me.st_interpersonalCheckEdit
        Me.ItemForst_interpersonal.CustomizationFormText = "st_interpersonal"
        Me.ItemForst_interpersonal.Location = New System.Drawing.Point(0, 46)
        Me.ItemForst_interpersonal.Name = "ItemForst_interpersonal"
        Me.ItemForst_interpersonal.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_interpersonal.Text = "st_interpersonal"
        Me.ItemForst_interpersonal.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_interpersonal.TextToControlDistance = 0
        Me.ItemForst_interpersonal.TextVisible = False
        '
        'ItemForst_narrative
        '
        Me.ItemForst_narrative.Control = Me.st_narrativeCheckEdit
        Me.ItemForst_narrative.CustomizationFormText = "st_narrative"
        Me.ItemForst_narrative.Location = New System.Drawing.Point(0, 69)
        Me.ItemForst_narrative.Name = "ItemForst_narrative"
        Me.ItemForst_narrative.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_narrative.Text = "st_narrative"
        Me.ItemForst_narrative.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_narrative.TextToControlDistance = 0
        Me.ItemForst_narrative.TextVisible = False
        '
        'ItemForst_other
        '
        Me.ItemForst_other.Control = Me.st_otherTextEdit
        Me.ItemForst_other.CustomizationFormText = "st_other"
        Me.ItemForst_other.Location = New System.Drawing.Point(0, 92)
        Me.ItemForst_other.Name = "ItemForst_other"
        Me.ItemForst_other.Size = New System.Drawing.Size(605, 80)
        Me.ItemForst_other.Text = "Other strategy"
        Me.ItemForst_other.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForst_other.TextToControlDistance = 5
        '
        'ItemForst_cbt_behaviour
        '
        Me.ItemForst_cbt_behaviour.Control = Me.st_cbt_behaviourCheckEdit
        Me.ItemForst_cbt_behaviour.CustomizationFormText = "st_cbt_behaviour"
        Me.ItemForst_cbt_behaviour.Location = New System.Drawing.Point(0, 0)
        Me.ItemForst_cbt_behaviour.Name = "ItemForst_cbt_behaviour"
        Me.ItemForst_cbt_behaviour.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_cbt_behaviour.Text = "st_cbt_behaviour"
        Me.ItemForst_cbt_behaviour.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_cbt_behaviour.TextToControlDistance = 0
        Me.ItemForst_cbt_behaviour.TextVisible = False
        '
        'ItemForst_cbt_cognitive
        '
        Me.ItemForst_cbt_cognitive.Control = Me.st_cbt_cognitiveCheckEdit
        Me.ItemForst_cbt_cognitive.CustomizationFormText = "st_cbt_cognitive"
        Me.ItemForst_cbt_cognitive.Location = New System.Drawing.Point(0, 23)
        Me.ItemForst_cbt_cognitive.Name = "ItemForst_cbt_cognitive"
        Me.ItemForst_cbt_cognitive.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_cbt_cognitive.Text = "st_cbt_cognitive"
        Me.ItemForst_cbt_cognitive.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_cbt_cognitive.TextToControlDistance = 0
        Me.ItemForst_cbt_cognitive.TextVisible = False
        '
        'ItemForst_cbt_relaxation
        '
        Me.ItemForst_cbt_relaxation.Control = Me.st_cbt_relaxationCheckEdit
        Me.ItemForst_cbt_relaxation.CustomizationFormText = "st_cbt_relaxation"
        Me.ItemForst_cbt_relaxation.Location = New System.Drawing.Point(0, 46)
        Me.ItemForst_cbt_relaxation.Name = "ItemForst_cbt_relaxation"
        Me.ItemForst_cbt_relaxation.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_cbt_relaxation.Text = "st_cbt_relaxation"
        Me.ItemForst_cbt_relaxation.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_cbt_relaxation.TextToControlDistance = 0
        Me.ItemForst_cbt_relaxation.TextVisible = False
        '
        'ItemForst_cbt_skills
        '
        Me.ItemForst_cbt_skills.Control = Me.st_cbt_skillsCheckEdit
        Me.ItemForst_cbt_skills.CustomizationFormText = "st_cbt_skills"
        Me.ItemForst_cbt_skills.Location = New System.Drawing.Point(0, 69)
        Me.ItemForst_cbt_skills.Name = "ItemForst_cbt_skills"
        Me.ItemForst_cbt_skills.Size = New System.Drawing.Size(605, 23)
        Me.ItemForst_cbt_skills.Text = "st_cbt_skills"
        Me.ItemForst_cbt_skills.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemForst_cbt_skills.TextToControlDistance = 0
        Me.ItemForst_cbt_skills.TextVisible = False
        '
        'ItemForst_cbt_other
        '
        Me.ItemForst_cbt_other.Control = Me.st_cbt_otherTextEdit
        Me.ItemForst_cbt_other.CustomizationFormText = "st_cbt_other"
        Me.ItemForst_cbt_other.Location = New System.Drawing.Point(0, 92)
        Me.ItemForst_cbt_other.Name = "ItemForst_cbt_other"
        Me.ItemForst_cbt_other.Size = New System.Drawing.Size(605, 96)
        Me.ItemForst_cbt_other.Text = "Other CBT interventions"
        Me.ItemForst_cbt_other.TextSize = New System.Drawing.Size(117, 13)
        Me.ItemForst_cbt_other.TextToControlDistance = 5
        '
        'ItemFormed_benzo
        '
        Me.ItemFormed_benzo.Control = Me.med_benzoCheckEdit
        Me.ItemFormed_benzo.CustomizationFormText = "med_benzo"
        Me.ItemFormed_benzo.Location = New System.Drawing.Point(0, 0)
        Me.ItemFormed_benzo.Name = "ItemFormed_benzo"
        Me.ItemFormed_benzo.Size = New System.Drawing.Size(605, 23)
        Me.ItemFormed_benzo.Text = "med_benzo"
        Me.ItemFormed_benzo.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemFormed_benzo.TextToControlDistance = 0
        Me.ItemFormed_benzo.TextVisible = False
        '
        'ItemFormed_antidep
        '
        Me.ItemFormed_antidep.Control = Me.med_antidepCheckEdit
        Me.ItemFormed_antidep.CustomizationFormText = "med_antidep"
        Me.ItemFormed_antidep.Location = New System.Drawing.Point(0, 23)
        Me.ItemFormed_antidep.Name = "ItemFormed_antidep"
        Me.ItemFormed_antidep.Size = New System.Drawing.Size(605, 23)
        Me.ItemFormed_antidep.Text = "med_antidep"
        Me.ItemFormed_antidep.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemFormed_antidep.TextToControlDistance = 0
        Me.ItemFormed_antidep.TextVisible = False
        '
        'ItemFormed_pheno
        '
        Me.ItemFormed_pheno.Control = Me.med_phenoCheckEdit
        Me.ItemFormed_pheno.CustomizationFormText = "med_pheno"
        Me.ItemFormed_pheno.Location = New System.Drawing.Point(0, 46)
        Me.ItemFormed_pheno.Name = "ItemFormed_pheno"
        Me.ItemFormed_pheno.Size = New System.Drawing.Size(605, 23)
        Me.ItemFormed_pheno.Text = "med_pheno"
        Me.ItemFormed_pheno.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemFormed_pheno.TextToControlDistance = 0
        Me.ItemFormed_pheno.TextVisible = False
        '
        'ItemFormed_mood
        '
        Me.ItemFormed_mood.Control = Me.med_moodCheckEdit
        Me.ItemFormed_mood.CustomizationFormText = "med_mood"
        Me.ItemFormed_mood.Location = New System.Drawing.Point(0, 69)
        Me.ItemFormed_mood.Name = "ItemFormed_mood"
        Me.ItemFormed_mood.Size = New System.Drawing.Size(605, 246)
        Me.ItemFormed_mood.Text = "med_mood"
        Me.ItemFormed_mood.TextSize = New System.Drawing.Size(0, 0)
        Me.ItemFormed_mood.TextToControlDistance = 0
        Me.ItemFormed_mood.TextVisible = False
        '
        'RbTorres_si
        '
        Me.RbTorres_si.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "torres_si", True))
        Me.RbTorres_si.EditValue = ""
        Me.RbTorres_si.Location = New System.Drawing.Point(131, 288)
        Me.RbTorres_si.Name = "RbTorres_si"
        Me.RbTorres_si.Size = New System.Drawing.Size(320, 103)
        Me.RbTorres_si.TabIndex = 10
        '
        'RbAboriginal
        '
        Me.RbAboriginal.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "aboriginal", True))
        Me.RbAboriginal.EditValue = ""
        Me.RbAboriginal.Location = New System.Drawing.Point(131, 182)
        Me.RbAboriginal.Name = "RbAboriginal"
        Me.RbAboriginal.Size = New System.Drawing.Size(320, 102)
        Me.RbAboriginal.TabIndex = 9
        '
        'AtapS_eng_level1
        '
        Me.AtapS_eng_level1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "eng_level", True))
        Me.AtapS_eng_level1.EditValue = "0"
        Me.AtapS_eng_level1.Location = New System.Drawing.Point(131, 152)
        Me.AtapS_eng_level1.Name = "AtapS_eng_level1"
        Me.AtapS_eng_level1.Size = New System.Drawing.Size(320, 26)
        Me.AtapS_eng_level1.TabIndex = 8
        '
        'AtapS_lang_at_home1
        '
        Me.AtapS_lang_at_home1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "lang_at_home", True))
        Me.AtapS_lang_at_home1.EditValue = "0"
        Me.AtapS_lang_at_home1.Location = New System.Drawing.Point(131, 100)
        Me.AtapS_lang_at_home1.Name = "AtapS_lang_at_home1"
        Me.AtapS_lang_at_home1.Size = New System.Drawing.Size(198, 26)
        Me.AtapS_lang_at_home1.TabIndex = 6
        '
        'RbGender1
        '
        Me.RbGender1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "GenderExpanded", True))
        Me.RbGender1.EditValue = False
        Me.RbGender1.Location = New System.Drawing.Point(131, 70)
        Me.RbGender1.Name = "RbGender1"
        Me.RbGender1.Size = New System.Drawing.Size(320, 26)
        Me.RbGender1.TabIndex = 5
        '
        'ReferralMainLayoutItem
        '
        Me.ReferralMainLayoutItem.Control = Me.DataLayoutControl1
        Me.ReferralMainLayoutItem.CustomizationFormText = "LayoutControlItem8"
        Me.ReferralMainLayoutItem.Location = New System.Drawing.Point(183, 0)
        Me.ReferralMainLayoutItem.Name = "ReferralMainLayoutItem"
        Me.ReferralMainLayoutItem.Size = New System.Drawing.Size(677, 429)
        Me.ReferralMainLayoutItem.Text = "ReferralMainLayoutItem"
        Me.ReferralMainLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ReferralMainLayoutItem.TextToControlDistance = 0
        Me.ReferralMainLayoutItem.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.lstReferrals
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(177, 403)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnNewReferral
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(177, 26)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtPatientKey
        Me.LayoutControlItem1.CustomizationFormText = "Patient Key"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(309, 24)
        Me.LayoutControlItem1.Text = "Patient Key"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.RbGender1
        Me.LayoutControlItem2.CustomizationFormText = "Gender"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(217, 30)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(431, 30)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Gender"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.AtapS_lang_at_home1
        Me.LayoutControlItem3.CustomizationFormText = "Language at Home"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 54)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(217, 30)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(309, 30)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "Language at Home"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ATAPS_Other_Lang
        Me.LayoutControlItem4.CustomizationFormText = "Other (Language)"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(431, 22)
        Me.LayoutControlItem4.Text = "Other (Language)"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.AtapS_eng_level1
        Me.LayoutControlItem5.CustomizationFormText = "English Level"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(217, 30)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(431, 30)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "English Level"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.RbAboriginal
        Me.LayoutControlItem6.CustomizationFormText = "Aboriginal"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 136)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 106)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(217, 106)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(431, 106)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "Aboriginal"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.RbTorres_si
        Me.LayoutControlItem7.CustomizationFormText = "Torres Strait Islander"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 242)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(0, 107)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(217, 107)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(431, 107)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "Torres Strait Islander"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'ATAPS_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ATAPS_Main"

    End Sub

End Class
