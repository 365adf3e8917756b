<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ATAPS_Session
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.st_parent_behaviour = New DevExpress.XtraEditors.CheckEdit()
        Me.st_other = New DevExpress.XtraEditors.MemoEdit()
        Me.st_cbt_other = New DevExpress.XtraEditors.MemoEdit()
        Me.copayment = New DevExpress.XtraEditors.SpinEdit()
        Me.st_play_therapy = New DevExpress.XtraEditors.CheckEdit()
        Me.st_family_therapy = New DevExpress.XtraEditors.CheckEdit()
        Me.st_narrative = New DevExpress.XtraEditors.CheckEdit()
        Me.st_interpersonal = New DevExpress.XtraEditors.CheckEdit()
        Me.st_cbt_skills = New DevExpress.XtraEditors.CheckEdit()
        Me.st_cbt_relaxation = New DevExpress.XtraEditors.CheckEdit()
        Me.st_cbt_cognitive = New DevExpress.XtraEditors.CheckEdit()
        Me.st_cbt_behaviour = New DevExpress.XtraEditors.CheckEdit()
        Me.st_psycho_ed = New DevExpress.XtraEditors.CheckEdit()
        Me.st_diagnosis = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ReferralTypeLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.grpAdditionalData = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SessionDurationLabel = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.AtapS_session_modality1 = New ATAPS_session_modality()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.st_cbt_other_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.st_other_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.copayment_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.session_type_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.st_family_therapy_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.st_play_therapy_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.st_parent_behaviour_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Session_modality_LayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.session_type = New DevExpress.XtraEditors.ImageComboBoxEdit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.st_parent_behaviour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_other.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_other.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.copayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_play_therapy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_family_therapy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_narrative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_interpersonal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_skills.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_relaxation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_cognitive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_behaviour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_psycho_ed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_diagnosis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralTypeLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpAdditionalData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SessionDurationLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_cbt_other_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_other_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.copayment_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.session_type_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_family_therapy_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_play_therapy_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.st_parent_behaviour_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Session_modality_LayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.session_type.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.st_parent_behaviour)
        Me.LayoutControl1.Controls.Add(Me.st_other)
        Me.LayoutControl1.Controls.Add(Me.st_cbt_other)
        Me.LayoutControl1.Controls.Add(Me.copayment)
        Me.LayoutControl1.Controls.Add(Me.st_play_therapy)
        Me.LayoutControl1.Controls.Add(Me.st_family_therapy)
        Me.LayoutControl1.Controls.Add(Me.st_narrative)
        Me.LayoutControl1.Controls.Add(Me.st_interpersonal)
        Me.LayoutControl1.Controls.Add(Me.st_cbt_skills)
        Me.LayoutControl1.Controls.Add(Me.st_cbt_relaxation)
        Me.LayoutControl1.Controls.Add(Me.st_cbt_cognitive)
        Me.LayoutControl1.Controls.Add(Me.st_cbt_behaviour)
        Me.LayoutControl1.Controls.Add(Me.st_psycho_ed)
        Me.LayoutControl1.Controls.Add(Me.st_diagnosis)
        Me.LayoutControl1.Controls.Add(Me.AtapS_session_modality1)
        Me.LayoutControl1.Controls.Add(Me.session_type)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(614, 474)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'st_parent_behaviour
        '
        Me.st_parent_behaviour.Location = New System.Drawing.Point(24, 357)
        Me.st_parent_behaviour.Name = "st_parent_behaviour"
        Me.st_parent_behaviour.Properties.Caption = "Parent training in behaviour management"
        Me.st_parent_behaviour.Size = New System.Drawing.Size(566, 19)
        Me.st_parent_behaviour.StyleController = Me.LayoutControl1
        Me.st_parent_behaviour.TabIndex = 18
        '
        'st_other
        '
        Me.st_other.Location = New System.Drawing.Point(132, 422)
        Me.st_other.Name = "st_other"
        Me.st_other.Size = New System.Drawing.Size(470, 30)
        Me.st_other.StyleController = Me.LayoutControl1
        Me.st_other.TabIndex = 17
        '
        'st_cbt_other
        '
        Me.st_cbt_other.Location = New System.Drawing.Point(132, 392)
        Me.st_cbt_other.Name = "st_cbt_other"
        Me.st_cbt_other.Size = New System.Drawing.Size(470, 26)
        Me.st_cbt_other.StyleController = Me.LayoutControl1
        Me.st_cbt_other.TabIndex = 16
        '
        'copayment
        '
        Me.copayment.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.copayment.Location = New System.Drawing.Point(132, 71)
        Me.copayment.Name = "copayment"
        Me.copayment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.copayment.Properties.DisplayFormat.FormatString = "c"
        Me.copayment.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.copayment.Properties.Mask.EditMask = "c"
        Me.copayment.Size = New System.Drawing.Size(77, 20)
        Me.copayment.StyleController = Me.LayoutControl1
        Me.copayment.TabIndex = 15
        '
        'st_play_therapy
        '
        Me.st_play_therapy.Location = New System.Drawing.Point(24, 334)
        Me.st_play_therapy.Name = "st_play_therapy"
        Me.st_play_therapy.Properties.Caption = "Play therapy"
        Me.st_play_therapy.Size = New System.Drawing.Size(566, 19)
        Me.st_play_therapy.StyleController = Me.LayoutControl1
        Me.st_play_therapy.TabIndex = 14
        '
        'st_family_therapy
        '
        Me.st_family_therapy.Location = New System.Drawing.Point(24, 311)
        Me.st_family_therapy.Name = "st_family_therapy"
        Me.st_family_therapy.Properties.Caption = "Family Therapy"
        Me.st_family_therapy.Size = New System.Drawing.Size(566, 19)
        Me.st_family_therapy.StyleController = Me.LayoutControl1
        Me.st_family_therapy.TabIndex = 13
        '
        'st_narrative
        '
        Me.st_narrative.Location = New System.Drawing.Point(12, 256)
        Me.st_narrative.Name = "st_narrative"
        Me.st_narrative.Properties.Caption = "Narrative therapy"
        Me.st_narrative.Size = New System.Drawing.Size(590, 19)
        Me.st_narrative.StyleController = Me.LayoutControl1
        Me.st_narrative.TabIndex = 12
        '
        'st_interpersonal
        '
        Me.st_interpersonal.Location = New System.Drawing.Point(12, 233)
        Me.st_interpersonal.Name = "st_interpersonal"
        Me.st_interpersonal.Properties.Caption = "Interpersonal Therapy"
        Me.st_interpersonal.Size = New System.Drawing.Size(590, 19)
        Me.st_interpersonal.StyleController = Me.LayoutControl1
        Me.st_interpersonal.TabIndex = 11
        '
        'st_cbt_skills
        '
        Me.st_cbt_skills.Location = New System.Drawing.Point(12, 210)
        Me.st_cbt_skills.Name = "st_cbt_skills"
        Me.st_cbt_skills.Properties.Caption = "Skills training"
        Me.st_cbt_skills.Size = New System.Drawing.Size(590, 19)
        Me.st_cbt_skills.StyleController = Me.LayoutControl1
        Me.st_cbt_skills.TabIndex = 10
        '
        'st_cbt_relaxation
        '
        Me.st_cbt_relaxation.Location = New System.Drawing.Point(12, 187)
        Me.st_cbt_relaxation.Name = "st_cbt_relaxation"
        Me.st_cbt_relaxation.Properties.Caption = "Relaxation strategies"
        Me.st_cbt_relaxation.Size = New System.Drawing.Size(590, 19)
        Me.st_cbt_relaxation.StyleController = Me.LayoutControl1
        Me.st_cbt_relaxation.TabIndex = 9
        '
        'st_cbt_cognitive
        '
        Me.st_cbt_cognitive.Location = New System.Drawing.Point(12, 164)
        Me.st_cbt_cognitive.Name = "st_cbt_cognitive"
        Me.st_cbt_cognitive.Properties.Caption = "Cognitive interventions"
        Me.st_cbt_cognitive.Size = New System.Drawing.Size(590, 19)
        Me.st_cbt_cognitive.StyleController = Me.LayoutControl1
        Me.st_cbt_cognitive.TabIndex = 8
        '
        'st_cbt_behaviour
        '
        Me.st_cbt_behaviour.Location = New System.Drawing.Point(12, 141)
        Me.st_cbt_behaviour.Name = "st_cbt_behaviour"
        Me.st_cbt_behaviour.Properties.Caption = "Behavioural interventions"
        Me.st_cbt_behaviour.Size = New System.Drawing.Size(590, 19)
        Me.st_cbt_behaviour.StyleController = Me.LayoutControl1
        Me.st_cbt_behaviour.TabIndex = 7
        '
        'st_psycho_ed
        '
        Me.st_psycho_ed.Location = New System.Drawing.Point(12, 118)
        Me.st_psycho_ed.Name = "st_psycho_ed"
        Me.st_psycho_ed.Properties.Caption = "Psycho-education"
        Me.st_psycho_ed.Size = New System.Drawing.Size(590, 19)
        Me.st_psycho_ed.StyleController = Me.LayoutControl1
        Me.st_psycho_ed.TabIndex = 6
        '
        'st_diagnosis
        '
        Me.st_diagnosis.Location = New System.Drawing.Point(12, 95)
        Me.st_diagnosis.Name = "st_diagnosis"
        Me.st_diagnosis.Properties.Caption = "Diagnostic assessment"
        Me.st_diagnosis.Size = New System.Drawing.Size(590, 19)
        Me.st_diagnosis.StyleController = Me.LayoutControl1
        Me.st_diagnosis.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.st_cbt_other_LayoutItem, Me.st_other_LayoutItem, Me.EmptySpaceItem1, Me.EmptySpaceItem3, Me.ReferralTypeLabelItem, Me.grpAdditionalData, Me.Session_modality_LayoutItem, Me.SessionDurationLabel, Me.session_type_LayoutItem, Me.copayment_LayoutItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(614, 474)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(561, 34)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(33, 25)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 444)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(594, 10)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'ReferralTypeLabelItem
        '
        Me.ReferralTypeLabelItem.CustomizationFormText = "The ATAPS Referral Type designated for this Consult is"
        Me.ReferralTypeLabelItem.Location = New System.Drawing.Point(0, 0)
        Me.ReferralTypeLabelItem.MaxSize = New System.Drawing.Size(0, 34)
        Me.ReferralTypeLabelItem.MinSize = New System.Drawing.Size(268, 34)
        Me.ReferralTypeLabelItem.Name = "ReferralTypeLabelItem"
        Me.ReferralTypeLabelItem.Size = New System.Drawing.Size(297, 34)
        Me.ReferralTypeLabelItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ReferralTypeLabelItem.Text = "The ATAPS Referral Type designated for this Consult is"
        Me.ReferralTypeLabelItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.ReferralTypeLabelItem.TextSize = New System.Drawing.Size(264, 13)
        '
        'grpAdditionalData
        '
        Me.grpAdditionalData.CustomizationFormText = "Additional Data"
        Me.grpAdditionalData.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.st_family_therapy_LayoutItem, Me.st_play_therapy_LayoutItem, Me.st_parent_behaviour_LayoutItem})
        Me.grpAdditionalData.Location = New System.Drawing.Point(0, 267)
        Me.grpAdditionalData.Name = "grpAdditionalData"
        Me.grpAdditionalData.Size = New System.Drawing.Size(594, 113)
        Me.grpAdditionalData.Text = "Additional Data"
        '
        'SessionDurationLabel
        '
        Me.SessionDurationLabel.AppearanceItemCaption.Options.UseTextOptions = True
        Me.SessionDurationLabel.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SessionDurationLabel.CustomizationFormText = "Session duration: "
        Me.SessionDurationLabel.Location = New System.Drawing.Point(297, 0)
        Me.SessionDurationLabel.MaxSize = New System.Drawing.Size(0, 34)
        Me.SessionDurationLabel.MinSize = New System.Drawing.Size(112, 34)
        Me.SessionDurationLabel.Name = "SessionDurationLabel"
        Me.SessionDurationLabel.Size = New System.Drawing.Size(297, 34)
        Me.SessionDurationLabel.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.SessionDurationLabel.Text = "Session duration: "
        Me.SessionDurationLabel.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SessionDurationLabel.TextSize = New System.Drawing.Size(86, 13)
        '
        'AtapS_session_modality1
        '
        Me.AtapS_session_modality1.EditValue = ""
        Me.AtapS_session_modality1.Location = New System.Drawing.Point(132, 46)
        Me.AtapS_session_modality1.Name = "AtapS_session_modality1"
        Me.AtapS_session_modality1.Size = New System.Drawing.Size(175, 21)
        Me.AtapS_session_modality1.TabIndex = 4
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.st_diagnosis
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 83)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.st_psycho_ed
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.st_cbt_behaviour
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 129)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.st_cbt_cognitive
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 152)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.st_cbt_relaxation
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 175)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.st_cbt_skills
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 198)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.st_interpersonal
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 221)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.st_narrative
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 244)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(594, 23)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'st_cbt_other_LayoutItem
        '
        Me.st_cbt_other_LayoutItem.Control = Me.st_cbt_other
        Me.st_cbt_other_LayoutItem.CustomizationFormText = "Other CBT interventions"
        Me.st_cbt_other_LayoutItem.Location = New System.Drawing.Point(0, 380)
        Me.st_cbt_other_LayoutItem.Name = "st_cbt_other_LayoutItem"
        Me.st_cbt_other_LayoutItem.Size = New System.Drawing.Size(594, 30)
        Me.st_cbt_other_LayoutItem.Text = "Other CBT interventions"
        Me.st_cbt_other_LayoutItem.TextSize = New System.Drawing.Size(116, 13)
        '
        'st_other_LayoutItem
        '
        Me.st_other_LayoutItem.Control = Me.st_other
        Me.st_other_LayoutItem.CustomizationFormText = "Other Strategies"
        Me.st_other_LayoutItem.Location = New System.Drawing.Point(0, 410)
        Me.st_other_LayoutItem.Name = "st_other_LayoutItem"
        Me.st_other_LayoutItem.Size = New System.Drawing.Size(594, 34)
        Me.st_other_LayoutItem.Text = "Other Strategies"
        Me.st_other_LayoutItem.TextSize = New System.Drawing.Size(116, 13)
        '
        'copayment_LayoutItem
        '
        Me.copayment_LayoutItem.Control = Me.copayment
        Me.copayment_LayoutItem.CustomizationFormText = "Co-payment Amount"
        Me.copayment_LayoutItem.Location = New System.Drawing.Point(0, 59)
        Me.copayment_LayoutItem.MaxSize = New System.Drawing.Size(201, 24)
        Me.copayment_LayoutItem.MinSize = New System.Drawing.Size(201, 24)
        Me.copayment_LayoutItem.Name = "copayment_LayoutItem"
        Me.copayment_LayoutItem.Size = New System.Drawing.Size(594, 24)
        Me.copayment_LayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.copayment_LayoutItem.Text = "Co-payment Amount"
        Me.copayment_LayoutItem.TextSize = New System.Drawing.Size(116, 13)
        '
        'session_type_LayoutItem
        '
        Me.session_type_LayoutItem.Control = Me.session_type
        Me.session_type_LayoutItem.CustomizationFormText = "Session Type"
        Me.session_type_LayoutItem.Location = New System.Drawing.Point(299, 34)
        Me.session_type_LayoutItem.MinSize = New System.Drawing.Size(50, 25)
        Me.session_type_LayoutItem.Name = "session_type_LayoutItem"
        Me.session_type_LayoutItem.Size = New System.Drawing.Size(262, 25)
        Me.session_type_LayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.session_type_LayoutItem.Text = "Session Type"
        Me.session_type_LayoutItem.TextSize = New System.Drawing.Size(116, 13)
        '
        'st_family_therapy_LayoutItem
        '
        Me.st_family_therapy_LayoutItem.Control = Me.st_family_therapy
        Me.st_family_therapy_LayoutItem.CustomizationFormText = "LayoutControlItem9"
        Me.st_family_therapy_LayoutItem.Location = New System.Drawing.Point(0, 0)
        Me.st_family_therapy_LayoutItem.Name = "st_family_therapy_LayoutItem"
        Me.st_family_therapy_LayoutItem.Size = New System.Drawing.Size(570, 23)
        Me.st_family_therapy_LayoutItem.Text = "st_family_therapy_LayoutItem"
        Me.st_family_therapy_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.st_family_therapy_LayoutItem.TextToControlDistance = 0
        Me.st_family_therapy_LayoutItem.TextVisible = False
        '
        'st_play_therapy_LayoutItem
        '
        Me.st_play_therapy_LayoutItem.Control = Me.st_play_therapy
        Me.st_play_therapy_LayoutItem.CustomizationFormText = "LayoutControlItem10"
        Me.st_play_therapy_LayoutItem.Location = New System.Drawing.Point(0, 23)
        Me.st_play_therapy_LayoutItem.Name = "st_play_therapy_LayoutItem"
        Me.st_play_therapy_LayoutItem.Size = New System.Drawing.Size(570, 23)
        Me.st_play_therapy_LayoutItem.Text = "st_play_therapy_LayoutItem"
        Me.st_play_therapy_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.st_play_therapy_LayoutItem.TextToControlDistance = 0
        Me.st_play_therapy_LayoutItem.TextVisible = False
        '
        'st_parent_behaviour_LayoutItem
        '
        Me.st_parent_behaviour_LayoutItem.Control = Me.st_parent_behaviour
        Me.st_parent_behaviour_LayoutItem.CustomizationFormText = "LayoutControlItem11"
        Me.st_parent_behaviour_LayoutItem.Location = New System.Drawing.Point(0, 46)
        Me.st_parent_behaviour_LayoutItem.Name = "st_parent_behaviour_LayoutItem"
        Me.st_parent_behaviour_LayoutItem.Size = New System.Drawing.Size(570, 23)
        Me.st_parent_behaviour_LayoutItem.Text = "st_parent_behaviour_LayoutItem"
        Me.st_parent_behaviour_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.st_parent_behaviour_LayoutItem.TextToControlDistance = 0
        Me.st_parent_behaviour_LayoutItem.TextVisible = False
        '
        'Session_modality_LayoutItem
        '
        Me.Session_modality_LayoutItem.Control = Me.AtapS_session_modality1
        Me.Session_modality_LayoutItem.CustomizationFormText = "Session modality"
        Me.Session_modality_LayoutItem.Location = New System.Drawing.Point(0, 34)
        Me.Session_modality_LayoutItem.MaxSize = New System.Drawing.Size(299, 25)
        Me.Session_modality_LayoutItem.MinSize = New System.Drawing.Size(299, 25)
        Me.Session_modality_LayoutItem.Name = "Session_modality_LayoutItem"
        Me.Session_modality_LayoutItem.Size = New System.Drawing.Size(299, 25)
        Me.Session_modality_LayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Session_modality_LayoutItem.Text = "Session modality"
        Me.Session_modality_LayoutItem.TextSize = New System.Drawing.Size(116, 13)
        '
        'session_type
        '
        Me.session_type.Location = New System.Drawing.Point(431, 46)
        Me.session_type.Name = "session_type"
        Me.session_type.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.session_type.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Individual", "Individual", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Group", "Group", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Child", "Child", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Parent(s)", "Parent(s)", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Child & Parent(s)", "Child & Parent(s)", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Child in group", "Child in group", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Parent(s) in group", "Parent(s) in group", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Child & parent(s) in group", "Child & parent(s) in group", -1)})
        Me.session_type.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.session_type.Size = New System.Drawing.Size(138, 20)
        Me.session_type.StyleController = Me.LayoutControl1
        Me.session_type.TabIndex = 19
        '
        'ATAPS_Session
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ATAPS_Session"
        Me.Size = New System.Drawing.Size(614, 474)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.st_parent_behaviour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_other.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_cbt_other.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.copayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_play_therapy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_family_therapy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_narrative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_interpersonal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_cbt_skills.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_cbt_relaxation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_cbt_cognitive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_cbt_behaviour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_psycho_ed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_diagnosis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralTypeLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpAdditionalData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SessionDurationLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_cbt_other_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_other_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.copayment_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.session_type_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_family_therapy_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_play_therapy_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.st_parent_behaviour_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Session_modality_LayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.session_type.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents st_parent_behaviour As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_other As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents st_cbt_other As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents copayment As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents st_play_therapy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_family_therapy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_narrative As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_interpersonal As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_cbt_skills As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_cbt_relaxation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_cbt_cognitive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_cbt_behaviour As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_psycho_ed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_diagnosis As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AtapS_session_modality1 As ATAPS_session_modality
    Friend WithEvents Session_modality_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents st_family_therapy_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents st_play_therapy_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents st_cbt_other_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents st_other_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents copayment_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents st_parent_behaviour_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents session_type_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ReferralTypeLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents grpAdditionalData As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SessionDurationLabel As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents session_type As DevExpress.XtraEditors.ImageComboBoxEdit


End Class
