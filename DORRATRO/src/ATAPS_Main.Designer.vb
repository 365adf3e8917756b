Partial Class ATAPS_Main
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnNewReferral = New DevExpress.XtraEditors.SimpleButton
        Me.lstReferrals = New DevExpress.XtraEditors.ImageListBoxControl
        Me.ReferralsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XpReferrals = New DevExpress.Xpo.XPCollection
        Me.DataLayoutControl1 = New DevExpress.XtraDataLayout.DataLayoutControl
        Me.ThisTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.InsuranceTypeIDSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.ReferralGUIDTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.EAPReferralQtyRemainingSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit
        Me.due_birth_date = New DevExpress.XtraEditors.DateEdit
        Me.birth_date = New DevExpress.XtraEditors.DateEdit
        Me.icd_no_formal_diagnosis = New DevExpress.XtraEditors.CheckEdit
        Me.st_family_therapy = New DevExpress.XtraEditors.CheckEdit
        Me.st_play_therapy = New DevExpress.XtraEditors.CheckEdit
        Me.st_parent_behaviour = New DevExpress.XtraEditors.CheckEdit
        Me.ReferralDateDateEdit = New DevExpress.XtraEditors.DateEdit
        Me.IsCurrentReferralCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.EAPReferralNumberTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.ReferralOrderNoTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.ReferralATAPSNoTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.additional_sessionsCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.icd_unknownCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f1CheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f2CheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f3CheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f4CheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.icd_f5CheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_diagnosisCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_psycho_edCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_cbt_behaviourCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_cbt_cognitiveCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_cbt_relaxationCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_cbt_skillsCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_interpersonalCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_narrativeCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.med_benzoCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.med_antidepCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.med_moodCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.med_phenoCheckEdit = New DevExpress.XtraEditors.CheckEdit
        Me.st_otherTextEdit = New DevExpress.XtraEditors.MemoEdit
        Me.icd_otherTextEdit = New DevExpress.XtraEditors.MemoEdit
        Me.st_cbt_otherTextEdit = New DevExpress.XtraEditors.MemoEdit
        Me.ReferralReasonGUIDTextEdit = New DevExpress.XtraEditors.LookUpEdit
        Me.XpReferralReason = New DevExpress.Xpo.XPCollection
        Me.ReferralDurationNoOfVisitsSpinEdit = New DevExpress.XtraEditors.TextEdit
        Me.ReferralDetailsTextEdit = New DevExpress.XtraEditors.MemoEdit
        Me.ReferralDurationMonthsSpinEdit = New DevExpress.XtraEditors.TextEdit
        Me.EAPReferralQtyUsedSpinEdit = New DevExpress.XtraEditors.TextEdit
        Me.ReferrerGUIDTextEdit = New DevExpress.XtraEditors.GridLookUpEdit
        Me.XpReferrers = New DevExpress.Xpo.XPCollection
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colReferrerGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReferrerFullName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReferrerOrganisation = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReferrerAddressLine1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ItemForThis = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForEAPReferralQtyRemaining = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralGUID = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForInsuranceTypeID = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup13 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.AdditionalStrategy_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup12 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup11 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ClientBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XpClient = New DevExpress.Xpo.XPCollection
        Me.ATAPS_Other_Lang = New DevExpress.XtraEditors.MemoEdit
        Me.txtPatientKey = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup
        Me.grpReferral = New DevExpress.XtraLayout.LayoutControlGroup
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem
        Me.grpPatient = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.AtapS_referrer_type1 = New DORRATRO.ATAPS_referrer_type
        Me.RbYesNoUnknown5 = New DORRATRO.rbYesNoUnknown
        Me.AtapS_referral_type1 = New DORRATRO.ATAPS_referral_type
        Me.RbYesNoUnknown4 = New DORRATRO.rbYesNoUnknown
        Me.RbYesNoUnknown3 = New DORRATRO.rbYesNoUnknown
        Me.AtapS_conclusion1 = New DORRATRO.ATAPS_conclusion
        Me.AtapS_education1 = New DORRATRO.ATAPS_education
        Me.ddPostcode = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colReferrerPostcodeGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ItemForReferrerGUID = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralReasonGUID = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralDate = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralDetails = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralDurationMonths = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralDurationNoOfVisits = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForEAPReferralNumber = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForEAPReferralQtyUsed = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralOrderNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForReferralATAPSNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForIsCurrentReferral = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForadditional_sessions = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ATAPS_referrer_type_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.icd_no_formal_diagnosis_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.birth_date_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.due_birth_date_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.st_play_therapy_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.st_parent_behaviour_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.st_family_therapy_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_f1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_f2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_f3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_f4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_f5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_unknown = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForicd_other = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_psycho_ed = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_diagnosis = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_interpersonal = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_narrative = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_other = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_cbt_behaviour = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_cbt_cognitive = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_cbt_relaxation = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_cbt_skills = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemForst_cbt_other = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemFormed_benzo = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemFormed_antidep = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemFormed_pheno = New DevExpress.XtraLayout.LayoutControlItem
        Me.ItemFormed_mood = New DevExpress.XtraLayout.LayoutControlItem
        Me.RbTorres_si = New DORRATRO.rbYesNoUnknown
        Me.RbAboriginal = New DORRATRO.rbYesNoUnknown
        Me.AtapS_eng_level1 = New DORRATRO.ATAPS_eng_level
        Me.AtapS_lang_at_home1 = New DORRATRO.ATAPS_lang_at_home
        Me.RbGender1 = New DORRATRO.rbGender
        Me.ReferralMainLayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lstReferrals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpReferrals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataLayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataLayoutControl1.SuspendLayout()
        CType(Me.ThisTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InsuranceTypeIDSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralGUIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EAPReferralQtyRemainingSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.due_birth_date.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.due_birth_date.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.birth_date.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.birth_date.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_no_formal_diagnosis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_family_therapy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_play_therapy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_parent_behaviour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsCurrentReferralCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EAPReferralNumberTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralOrderNoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralATAPSNoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.additional_sessionsCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_unknownCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f1CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f2CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f3CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f4CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_f5CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_diagnosisCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_psycho_edCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_behaviourCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_cognitiveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_relaxationCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_skillsCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_interpersonalCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_narrativeCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.med_benzoCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.med_antidepCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.med_moodCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.med_phenoCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_otherTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_otherTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_otherTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralReasonGUIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpReferralReason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralDurationNoOfVisitsSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralDetailsTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralDurationMonthsSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EAPReferralQtyUsedSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerGUIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpReferrers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForThis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForEAPReferralQtyRemaining, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForInsuranceTypeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdditionalStrategy_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ATAPS_Other_Lang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPatientKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpReferral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AtapS_referral_type1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPostcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralReasonGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralDurationMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralDurationNoOfVisits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForEAPReferralNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForEAPReferralQtyUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralOrderNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralATAPSNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForIsCurrentReferral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForadditional_sessions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ATAPS_referrer_type_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icd_no_formal_diagnosis_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.birth_date_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.due_birth_date_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_play_therapy_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_parent_behaviour_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_family_therapy_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_f1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_f2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_f3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_f4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_f5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_unknown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForicd_other, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_psycho_ed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_diagnosis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_interpersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_narrative, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_other, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_cbt_behaviour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_cbt_cognitive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_cbt_relaxation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_cbt_skills, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForst_cbt_other, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemFormed_benzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemFormed_antidep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemFormed_pheno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemFormed_mood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralMainLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnNewReferral)
        Me.LayoutControl1.Controls.Add(Me.lstReferrals)
        Me.LayoutControl1.Controls.Add(Me.DataLayoutControl1)
        Me.LayoutControl1.Controls.Add(Me.RbTorres_si)
        Me.LayoutControl1.Controls.Add(Me.RbAboriginal)
        Me.LayoutControl1.Controls.Add(Me.AtapS_eng_level1)
        Me.LayoutControl1.Controls.Add(Me.ATAPS_Other_Lang)
        Me.LayoutControl1.Controls.Add(Me.AtapS_lang_at_home1)
        Me.LayoutControl1.Controls.Add(Me.RbGender1)
        Me.LayoutControl1.Controls.Add(Me.txtPatientKey)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(904, 495)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnNewReferral
        '
        Me.btnNewReferral.Location = New System.Drawing.Point(24, 46)
        Me.btnNewReferral.Name = "btnNewReferral"
        Me.btnNewReferral.Size = New System.Drawing.Size(173, 22)
        Me.btnNewReferral.StyleController = Me.LayoutControl1
        Me.btnNewReferral.TabIndex = 13
        Me.btnNewReferral.Text = "New"
        '
        'lstReferrals
        '
        Me.lstReferrals.DataSource = Me.ReferralsBindingSource
        Me.lstReferrals.DisplayMember = "ReferralDate"
        Me.lstReferrals.Location = New System.Drawing.Point(24, 72)
        Me.lstReferrals.Name = "lstReferrals"
        Me.lstReferrals.Size = New System.Drawing.Size(173, 399)
        Me.lstReferrals.StyleController = Me.LayoutControl1
        Me.lstReferrals.TabIndex = 12
        Me.lstReferrals.ValueMember = "ReferralGUID"
        '
        'ReferralsBindingSource
        '
        Me.ReferralsBindingSource.DataSource = Me.XpReferrals
        '
        'XpReferrals
        '
        Me.XpReferrals.ObjectType = GetType(Global.vellaLix.Data.Referral)
        '
        'DataLayoutControl1
        '
        Me.DataLayoutControl1.Controls.Add(Me.ThisTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.InsuranceTypeIDSpinEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralGUIDTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.EAPReferralQtyRemainingSpinEdit)
        Me.DataLayoutControl1.Controls.Add(Me.TextEdit2)
        Me.DataLayoutControl1.Controls.Add(Me.TextEdit3)
        Me.DataLayoutControl1.Controls.Add(Me.due_birth_date)
        Me.DataLayoutControl1.Controls.Add(Me.birth_date)
        Me.DataLayoutControl1.Controls.Add(Me.icd_no_formal_diagnosis)
        Me.DataLayoutControl1.Controls.Add(Me.st_family_therapy)
        Me.DataLayoutControl1.Controls.Add(Me.st_play_therapy)
        Me.DataLayoutControl1.Controls.Add(Me.st_parent_behaviour)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralDateDateEdit)
        Me.DataLayoutControl1.Controls.Add(Me.IsCurrentReferralCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.EAPReferralNumberTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralOrderNoTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralATAPSNoTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.additional_sessionsCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_unknownCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_f1CheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_f2CheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_f3CheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_f4CheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_f5CheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_diagnosisCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_psycho_edCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_cbt_behaviourCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_cbt_cognitiveCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_cbt_relaxationCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_cbt_skillsCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_interpersonalCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_narrativeCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.med_benzoCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.med_antidepCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.med_moodCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.med_phenoCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_otherTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.icd_otherTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.st_cbt_otherTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralReasonGUIDTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralDurationNoOfVisitsSpinEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralDetailsTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralDurationMonthsSpinEdit)
        Me.DataLayoutControl1.Controls.Add(Me.EAPReferralQtyUsedSpinEdit)
        Me.DataLayoutControl1.Controls.Add(Me.AtapS_referrer_type1)
        Me.DataLayoutControl1.Controls.Add(Me.RbYesNoUnknown5)
        Me.DataLayoutControl1.Controls.Add(Me.AtapS_referral_type1)
        Me.DataLayoutControl1.Controls.Add(Me.RbYesNoUnknown4)
        Me.DataLayoutControl1.Controls.Add(Me.RbYesNoUnknown3)
        Me.DataLayoutControl1.Controls.Add(Me.AtapS_conclusion1)
        Me.DataLayoutControl1.Controls.Add(Me.AtapS_education1)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerGUIDTextEdit)
        Me.DataLayoutControl1.DataMember = Nothing
        Me.DataLayoutControl1.DataSource = Me.ReferralsBindingSource
        '
        '
        '
        Me.DataLayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForThis, Me.ItemForEAPReferralQtyRemaining, Me.ItemForReferralGUID, Me.ItemForInsuranceTypeID, Me.LayoutControlItem19, Me.LayoutControlItem20})
        Me.DataLayoutControl1.Location = New System.Drawing.Point(207, 46)
        Me.DataLayoutControl1.Name = "DataLayoutControl1"
        Me.DataLayoutControl1.Root = Me.Root
        Me.DataLayoutControl1.Size = New System.Drawing.Size(673, 425)
        Me.DataLayoutControl1.TabIndex = 11
        Me.DataLayoutControl1.Text = "DataLayoutControl1"
        '
        'ThisTextEdit
        '
        Me.ThisTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "This", True))
        Me.ThisTextEdit.Location = New System.Drawing.Point(0, 0)
        Me.ThisTextEdit.Name = "ThisTextEdit"
        Me.ThisTextEdit.Size = New System.Drawing.Size(0, 20)
        Me.ThisTextEdit.StyleController = Me.DataLayoutControl1
        Me.ThisTextEdit.TabIndex = 4
        '
        'InsuranceTypeIDSpinEdit
        '
        Me.InsuranceTypeIDSpinEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "InsuranceTypeID", True))
        Me.InsuranceTypeIDSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.InsuranceTypeIDSpinEdit.Location = New System.Drawing.Point(179, 238)
        Me.InsuranceTypeIDSpinEdit.Name = "InsuranceTypeIDSpinEdit"
        Me.InsuranceTypeIDSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.InsuranceTypeIDSpinEdit.Size = New System.Drawing.Size(701, 20)
        Me.InsuranceTypeIDSpinEdit.StyleController = Me.DataLayoutControl1
        Me.InsuranceTypeIDSpinEdit.TabIndex = 11
        '
        'ReferralGUIDTextEdit
        '
        Me.ReferralGUIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralGUID", True))
        Me.ReferralGUIDTextEdit.Location = New System.Drawing.Point(179, 268)
        Me.ReferralGUIDTextEdit.Name = "ReferralGUIDTextEdit"
        Me.ReferralGUIDTextEdit.Size = New System.Drawing.Size(701, 20)
        Me.ReferralGUIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralGUIDTextEdit.TabIndex = 13
        '
        'EAPReferralQtyRemainingSpinEdit
        '
        Me.EAPReferralQtyRemainingSpinEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "EAPReferralQtyRemaining", True))
        Me.EAPReferralQtyRemainingSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.EAPReferralQtyRemainingSpinEdit.Location = New System.Drawing.Point(0, 0)
        Me.EAPReferralQtyRemainingSpinEdit.Name = "EAPReferralQtyRemainingSpinEdit"
        Me.EAPReferralQtyRemainingSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EAPReferralQtyRemainingSpinEdit.Size = New System.Drawing.Size(0, 20)
        Me.EAPReferralQtyRemainingSpinEdit.StyleController = Me.DataLayoutControl1
        Me.EAPReferralQtyRemainingSpinEdit.TabIndex = 47
        '
        'TextEdit2
        '
        Me.TextEdit2.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "Client!", True))
        Me.TextEdit2.Location = New System.Drawing.Point(0, 0)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Size = New System.Drawing.Size(0, 20)
        Me.TextEdit2.StyleController = Me.DataLayoutControl1
        Me.TextEdit2.TabIndex = 58
        '
        'TextEdit3
        '
        Me.TextEdit3.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "Client!Key", True))
        Me.TextEdit3.Location = New System.Drawing.Point(0, 0)
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Size = New System.Drawing.Size(0, 20)
        Me.TextEdit3.StyleController = Me.DataLayoutControl1
        Me.TextEdit3.TabIndex = 59
        '
        'due_birth_date
        '
        Me.due_birth_date.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "due_birth_date", True))
        Me.due_birth_date.EditValue = Nothing
        Me.due_birth_date.Location = New System.Drawing.Point(514, 121)
        Me.due_birth_date.Name = "due_birth_date"
        Me.due_birth_date.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.due_birth_date.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.due_birth_date.Size = New System.Drawing.Size(123, 20)
        Me.due_birth_date.StyleController = Me.DataLayoutControl1
        Me.due_birth_date.TabIndex = 87
        '
        'birth_date
        '
        Me.birth_date.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "birth_date", True))
        Me.birth_date.EditValue = Nothing
        Me.birth_date.Location = New System.Drawing.Point(514, 145)
        Me.birth_date.Name = "birth_date"
        Me.birth_date.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.birth_date.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.birth_date.Size = New System.Drawing.Size(123, 20)
        Me.birth_date.StyleController = Me.DataLayoutControl1
        Me.birth_date.TabIndex = 86
        '
        'icd_no_formal_diagnosis
        '
        Me.icd_no_formal_diagnosis.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "icd_no_formal_diagnosis", True))
        Me.icd_no_formal_diagnosis.Location = New System.Drawing.Point(392, 169)
        Me.icd_no_formal_diagnosis.Name = "icd_no_formal_diagnosis"
        Me.icd_no_formal_diagnosis.Properties.Caption = "No Formal Diagnosis"
        Me.icd_no_formal_diagnosis.Size = New System.Drawing.Size(245, 19)
        Me.icd_no_formal_diagnosis.StyleController = Me.DataLayoutControl1
        Me.icd_no_formal_diagnosis.TabIndex = 85
        '
        'st_family_therapy
        '
        Me.st_family_therapy.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_family_therapy", True))
        Me.st_family_therapy.Location = New System.Drawing.Point(404, 224)
        Me.st_family_therapy.Name = "st_family_therapy"
        Me.st_family_therapy.Properties.Caption = "Family therapy"
        Me.st_family_therapy.Size = New System.Drawing.Size(221, 19)
        Me.st_family_therapy.StyleController = Me.DataLayoutControl1
        Me.st_family_therapy.TabIndex = 84
        '
        'st_play_therapy
        '
        Me.st_play_therapy.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_play_therapy", True))
        Me.st_play_therapy.Location = New System.Drawing.Point(404, 270)
        Me.st_play_therapy.Name = "st_play_therapy"
        Me.st_play_therapy.Properties.Caption = "Play therapy"
        Me.st_play_therapy.Size = New System.Drawing.Size(221, 19)
        Me.st_play_therapy.StyleController = Me.DataLayoutControl1
        Me.st_play_therapy.TabIndex = 83
        '
        'st_parent_behaviour
        '
        Me.st_parent_behaviour.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "st_parent_behaviour", True))
        Me.st_parent_behaviour.Location = New System.Drawing.Point(404, 247)
        Me.st_parent_behaviour.Name = "st_parent_behaviour"
        Me.st_parent_behaviour.Properties.Caption = "Parent training in behaviour management"
        Me.st_parent_behaviour.Size = New System.Drawing.Size(221, 19)
        Me.st_parent_behaviour.StyleController = Me.DataLayoutControl1
        Me.st_parent_behaviour.TabIndex = 82
        '
        'ReferralDateDateEdit
        '
        Me.ReferralDateDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralDate", True))
        Me.ReferralDateDateEdit.EditValue = Nothing
        Me.ReferralDateDateEdit.Location = New System.Drawing.Point(146, 117)
        Me.ReferralDateDateEdit.Name = "ReferralDateDateEdit"
        Me.ReferralDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferralDateDateEdit.Properties.Mask.BeepOnError = True
        Me.ReferralDateDateEdit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ReferralDateDateEdit.Properties.MaxValue = New Date(2050, 1, 31, 0, 0, 0, 0)
        Me.ReferralDateDateEdit.Properties.MinValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.ReferralDateDateEdit.Properties.NullText = "Enter a Date"
        Me.ReferralDateDateEdit.Properties.NullValuePrompt = "Enter a Date"
        Me.ReferralDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ReferralDateDateEdit.Size = New System.Drawing.Size(220, 20)
        Me.ReferralDateDateEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralDateDateEdit.TabIndex = 8
        '
        'IsCurrentReferralCheckEdit
        '
        Me.IsCurrentReferralCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "IsCurrentReferral", True))
        Me.IsCurrentReferralCheckEdit.Location = New System.Drawing.Point(146, 46)
        Me.IsCurrentReferralCheckEdit.Name = "IsCurrentReferralCheckEdit"
        Me.IsCurrentReferralCheckEdit.Properties.Caption = ""
        Me.IsCurrentReferralCheckEdit.Size = New System.Drawing.Size(220, 19)
        Me.IsCurrentReferralCheckEdit.StyleController = Me.DataLayoutControl1
        Me.IsCurrentReferralCheckEdit.TabIndex = 12
        '
        'EAPReferralNumberTextEdit
        '
        Me.EAPReferralNumberTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "EAPReferralNumber", True))
        Me.EAPReferralNumberTextEdit.Location = New System.Drawing.Point(146, 278)
        Me.EAPReferralNumberTextEdit.Name = "EAPReferralNumberTextEdit"
        Me.EAPReferralNumberTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.EAPReferralNumberTextEdit.StyleController = Me.DataLayoutControl1
        Me.EAPReferralNumberTextEdit.TabIndex = 14
        '
        'ReferralOrderNoTextEdit
        '
        Me.ReferralOrderNoTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferralsBindingSource, "ReferralOrderNo", True))
        Me.ReferralOrderNoTextEdit.Location = New System.Drawing.Point(146, 326)
        Me.ReferralOrderNoTextEdit.Name = "ReferralOrderNoTextEdit"
        Me.ReferralOrderNoTextEdit.Size = New System.Drawing.Size(220, 20)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub

End Class
