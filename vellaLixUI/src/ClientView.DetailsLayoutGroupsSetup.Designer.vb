Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(274, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(162, 72)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem22
        '
        Me.EmptySpaceItem22.AllowHotTrack = False
        Me.EmptySpaceItem22.CustomizationFormText = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Location = New System.Drawing.Point(150, 72)
        Me.EmptySpaceItem22.Name = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Size = New System.Drawing.Size(124, 26)
        Me.EmptySpaceItem22.Text = "EmptySpaceItem22"
        Me.EmptySpaceItem22.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem24
        '
        Me.EmptySpaceItem24.AllowHotTrack = False
        Me.EmptySpaceItem24.CustomizationFormText = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Location = New System.Drawing.Point(150, 0)
        Me.EmptySpaceItem24.Name = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Size = New System.Drawing.Size(124, 24)
        Me.EmptySpaceItem24.Text = "EmptySpaceItem24"
        Me.EmptySpaceItem24.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnAddImage
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(274, 72)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(162, 26)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem25
        '
        Me.EmptySpaceItem25.AllowHotTrack = False
        Me.EmptySpaceItem25.CustomizationFormText = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Location = New System.Drawing.Point(424, 98)
        Me.EmptySpaceItem25.Name = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Size = New System.Drawing.Size(12, 47)
        Me.EmptySpaceItem25.Text = "EmptySpaceItem25"
        Me.EmptySpaceItem25.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.dteDOB
        Me.LayoutControlItem10.CustomizationFormText = "Date of Birth"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem10.Text = "Date of Birth"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(66, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'EthnicityLayoutControlItem
        '
        Me.EthnicityLayoutControlItem.Control = Me.EthnicityLookUpEdit
        Me.EthnicityLayoutControlItem.CustomizationFormText = "Ethnicity"
        Me.EthnicityLayoutControlItem.Location = New System.Drawing.Point(0, 98)
        Me.EthnicityLayoutControlItem.Name = "EthnicityLayoutControlItem"
        Me.EthnicityLayoutControlItem.Size = New System.Drawing.Size(274, 47)
        Me.EthnicityLayoutControlItem.Text = "Ethnicity"
        Me.EthnicityLayoutControlItem.TextSize = New System.Drawing.Size(66, 13)
        Me.EthnicityLayoutControlItem.TextToControlDistance = 5
        '
        'MaritalStatusLayoutControlItem
        '
        Me.MaritalStatusLayoutControlItem.Control = Me.ddMaritalStatus
        Me.MaritalStatusLayoutControlItem.CustomizationFormText = "Marital Status"
        Me.MaritalStatusLayoutControlItem.Location = New System.Drawing.Point(274, 98)
        Me.MaritalStatusLayoutControlItem.Name = "MaritalStatusLayoutControlItem"
        Me.MaritalStatusLayoutControlItem.Size = New System.Drawing.Size(150, 47)
        Me.MaritalStatusLayoutControlItem.Text = "Marital Status"
        Me.MaritalStatusLayoutControlItem.TextSize = New System.Drawing.Size(66, 13)
        Me.MaritalStatusLayoutControlItem.TextToControlDistance = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.m16
        Me.LayoutControlGroup3.CustomizationFormText = "Practice Details"
        Me.LayoutControlGroup3.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.EmptySpaceItem26, Me.EmptySpaceItem27, Me.CancelledQtyLayoutItem, Me.lciAppointmentsThisYear})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(460, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(422, 194)
        Me.LayoutControlGroup3.Text = "Practice Details"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cboPractitioner
        Me.LayoutControlItem11.CustomizationFormText = "Practitioner"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(376, 26)
        Me.LayoutControlItem11.Text = "Practitioner"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(113, 13)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.dteFirstAppointment
        Me.LayoutControlItem12.CustomizationFormText = "First Appointment"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem12.Text = "First Appointment"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(113, 13)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.dteLastAppointment
        Me.LayoutControlItem13.CustomizationFormText = "Last Appointment"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem13.Text = "Last Appointment"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(113, 13)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.txtAppointmentQty
        Me.LayoutControlItem14.CustomizationFormText = "Appointment Qty"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 74)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(184, 24)
        Me.LayoutControlItem14.Text = "Appointment Qty"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(113, 13)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.PrivacyFormCheckEdit
        Me.LayoutControlItem15.CustomizationFormText = "Privacy Form Signed"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 122)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(181, 23)
        Me.LayoutControlItem15.Text = "Privacy Form Signed"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(113, 13)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.DeceasedCheckEdit
        Me.LayoutControlItem16.CustomizationFormText = "Inactive"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(181, 122)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(206, 23)
        Me.LayoutControlItem16.Text = "Inactive"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(113, 13)
        Me.LayoutControlItem16.TextToControlDistance = 5
        '
        'EmptySpaceItem26
        '
        Me.EmptySpaceItem26.AllowHotTrack = False
        Me.EmptySpaceItem26.CustomizationFormText = "EmptySpaceItem26"
        Me.EmptySpaceItem26.Location = New System.Drawing.Point(387, 0)
        Me.EmptySpaceItem26.Name = "EmptySpaceItem26"
        Me.EmptySpaceItem26.Size = New System.Drawing.Size(11, 145)
        Me.EmptySpaceItem26.Text = "EmptySpaceItem26"
        Me.EmptySpaceItem26.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem27
        '
        Me.EmptySpaceItem27.AllowHotTrack = False
        Me.EmptySpaceItem27.CustomizationFormText = "EmptySpaceItem27"
        Me.EmptySpaceItem27.Location = New System.Drawing.Point(376, 0)
        Me.EmptySpaceItem27.Name = "EmptySpaceItem27"
        Me.EmptySpaceItem27.Size = New System.Drawing.Size(11, 98)
        Me.EmptySpaceItem27.Text = "EmptySpaceItem27"
        Me.EmptySpaceItem27.TextSize = New System.Drawing.Size(0, 0)
        '
        'CancelledQtyLayoutItem
        '
        Me.CancelledQtyLayoutItem.Control = Me.txtCancelledQty
        Me.CancelledQtyLayoutItem.CustomizationFormText = "Cancelled Qty"
        Me.CancelledQtyLayoutItem.Location = New System.Drawing.Point(184, 74)
        Me.CancelledQtyLayoutItem.Name = "CancelledQtyLayoutItem"
        Me.CancelledQtyLayoutItem.Size = New System.Drawing.Size(192, 24)
        Me.CancelledQtyLayoutItem.Text = "Cancelled Qty"
        Me.CancelledQtyLayoutItem.TextSize = New System.Drawing.Size(113, 13)
        Me.CancelledQtyLayoutItem.TextToControlDistance = 5
        '
        'lciAppointmentsThisYear
        '
        Me.lciAppointmentsThisYear.Control = Me.txtAppointmentsThisYear
        Me.lciAppointmentsThisYear.CustomizationFormText = "Appointments This Year"
        Me.lciAppointmentsThisYear.Location = New System.Drawing.Point(0, 98)
        Me.lciAppointmentsThisYear.Name = "lciAppointmentsThisYear"
        Me.lciAppointmentsThisYear.Size = New System.Drawing.Size(387, 24)
        Me.lciAppointmentsThisYear.Text = "Appointments This Year"
        Me.lciAppointmentsThisYear.TextSize = New System.Drawing.Size(113, 13)
        Me.lciAppointmentsThisYear.TextToControlDistance = 5
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.telephone_16
        Me.LayoutControlGroup4.CustomizationFormText = "Phone"
        Me.LayoutControlGroup4.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup4.ExpandButtonVisible = True
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 194)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(316, 212)
        Me.LayoutControlGroup4.Text = "Phone"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.grdPhone
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(292, 163)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.mail_16
        Me.LayoutControlGroup5.CustomizationFormText = "Email"
        Me.LayoutControlGroup5.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup5.ExpandButtonVisible = True
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(316, 194)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(302, 212)
        Me.LayoutControlGroup5.Text = "Email"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grdEmail
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(278, 163)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.home_161
        Me.LayoutControlGroup6.CustomizationFormText = "Address"
        Me.LayoutControlGroup6.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup6.ExpandButtonVisible = True
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(618, 194)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(264, 212)
        Me.LayoutControlGroup6.Text = "Address"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grdAddress
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(240, 163)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.labor_16
        Me.LayoutControlGroup7.CustomizationFormText = "Occupation"
        Me.LayoutControlGroup7.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup7.ExpandButtonVisible = True
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.OccupationList, Me.OccupationDetailsLayout})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 526)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(585, 93)
        Me.LayoutControlGroup7.Text = "Occupation"
        '
        'OccupationList
        '
        Me.OccupationList.Control = Me.OccupationGUIDLookUpEdit
        Me.OccupationList.CustomizationFormText = "Occupation List"
        Me.OccupationList.Location = New System.Drawing.Point(0, 0)
        Me.OccupationList.Name = "OccupationList"
        Me.OccupationList.Size = New System.Drawing.Size(561, 24)
        Me.OccupationList.Tag = "LoadIgnore"
        Me.OccupationList.Text = "Occupation"
        Me.OccupationList.TextSize = New System.Drawing.Size(89, 13)
        Me.OccupationList.TextToControlDistance = 5
        '
        'OccupationDetailsLayout
        '
        Me.OccupationDetailsLayout.Control = Me.OccupationMemoEdit
        Me.OccupationDetailsLayout.CustomizationFormText = "Occupation Details"
        Me.OccupationDetailsLayout.Location = New System.Drawing.Point(0, 24)
        Me.OccupationDetailsLayout.Name = "OccupationDetailsLayout"
        Me.OccupationDetailsLayout.Size = New System.Drawing.Size(561, 20)
        Me.OccupationDetailsLayout.Tag = "LoadIgnore"
        Me.OccupationDetailsLayout.Text = "Occupation Details"
        Me.OccupationDetailsLayout.TextSize = New System.Drawing.Size(89, 13)
        Me.OccupationDetailsLayout.TextToControlDistance = 5
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.nurse_16
        Me.LayoutControlGroup8.CustomizationFormText = "Health Care/Benefits"
        Me.LayoutControlGroup8.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup8.ExpandButtonVisible = True
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.BenefitType, Me.HealthFundLookup, Me.HealthFundMemberID, Me.MedicareNo, Me.MedicareExpiryDate, Me.MedicareReferenceNumberLayoutControl, Me.MedicareDetailsLastVerifiedLayoutControl})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(585, 406)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(297, 213)
        Me.LayoutControlGroup8.Text = "Health Care/Benefits"
        '
        'BenefitType
        '
        Me.BenefitType.Control = Me.BenefitTypeLookup
        Me.BenefitType.CustomizationFormText = "Benefit Type"
        Me.BenefitType.Location = New System.Drawing.Point(0, 0)
        Me.BenefitType.Name = "BenefitType"
        Me.BenefitType.Size = New System.Drawing.Size(273, 24)
        Me.BenefitType.Tag = "LoadIgnore"
        Me.BenefitType.Text = "Benefit Type"
        Me.BenefitType.TextSize = New System.Drawing.Size(122, 13)
        Me.BenefitType.TextToControlDistance = 5
        '
        'HealthFundLookup
        '
        Me.HealthFundLookup.Control = Me.HealthFundIDLookUpEdit
        Me.HealthFundLookup.CustomizationFormText = "Health Fund"
        Me.HealthFundLookup.Location = New System.Drawing.Point(0, 24)
        Me.HealthFundLookup.Name = "HealthFundLookup"
        Me.HealthFundLookup.Size = New System.Drawing.Size(273, 24)
        Me.HealthFundLookup.Tag = "LoadIgnore"
        Me.HealthFundLookup.Text = "Health Fund"
        Me.HealthFundLookup.TextSize = New System.Drawing.Size(122, 13)
        Me.HealthFundLookup.TextToControlDistance = 5
        '
        'HealthFundMemberID
        '
        Me.HealthFundMemberID.Control = Me.HealthFundMemberIDTextEdit
        Me.HealthFundMemberID.CustomizationFormText = "Health Fund Member ID"
        Me.HealthFundMemberID.Location = New System.Drawing.Point(0, 48)
        Me.HealthFundMemberID.Name = "HealthFundMemberID"
        Me.HealthFundMemberID.Size = New System.Drawing.Size(273, 24)
        Me.HealthFundMemberID.Tag = "LoadIgnore"
        Me.HealthFundMemberID.Text = "Health Fund/DVA Number"
        Me.HealthFundMemberID.TextSize = New System.Drawing.Size(122, 13)
        Me.HealthFundMemberID.TextToControlDistance = 5
        '
        'MedicareNo
        '
        Me.MedicareNo.Control = Me.MedicareNoTextEdit
        Me.MedicareNo.CustomizationFormText = "Medicare No"
        Me.MedicareNo.Location = New System.Drawing.Point(0, 72)
        Me.MedicareNo.Name = "MedicareNo"
        Me.MedicareNo.Size = New System.Drawing.Size(202, 24)
        Me.MedicareNo.Tag = "LoadIgnore"
        Me.MedicareNo.Text = "Medicare No"
        Me.MedicareNo.TextSize = New System.Drawing.Size(122, 13)
        Me.MedicareNo.TextToControlDistance = 5
        '
        'MedicareExpiryDate
        '
        Me.MedicareExpiryDate.Control = Me.MedicareExpiryDateEdit
        Me.MedicareExpiryDate.CustomizationFormText = "Medicare Expiry Date"
        Me.MedicareExpiryDate.Location = New System.Drawing.Point(0, 96)
        Me.MedicareExpiryDate.Name = "MedicareExpiryDate"
        Me.MedicareExpiryDate.Size = New System.Drawing.Size(273, 24)
        Me.MedicareExpiryDate.Tag = "LoadIgnore"
        Me.MedicareExpiryDate.Text = "Medicare Expiry Date"
        Me.MedicareExpiryDate.TextSize = New System.Drawing.Size(122, 13)
        Me.MedicareExpiryDate.TextToControlDistance = 5
        '
        'MedicareReferenceNumberLayoutControl
        '
        Me.MedicareReferenceNumberLayoutControl.Control = Me.MedicareReferenceNumber
        Me.MedicareReferenceNumberLayoutControl.CustomizationFormText = "/"
        Me.MedicareReferenceNumberLayoutControl.Location = New System.Drawing.Point(202, 72)
        Me.MedicareReferenceNumberLayoutControl.Name = "MedicareReferenceNumberLayoutControl"
        Me.MedicareReferenceNumberLayoutControl.Size = New System.Drawing.Size(71, 24)
        Me.MedicareReferenceNumberLayoutControl.Text = "/"
        Me.MedicareReferenceNumberLayoutControl.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.MedicareReferenceNumberLayoutControl.TextSize = New System.Drawing.Size(4, 13)
        Me.MedicareReferenceNumberLayoutControl.TextToControlDistance = 5
        '
        'MedicareDetailsLastVerifiedLayoutControl
        '
        Me.MedicareDetailsLastVerifiedLayoutControl.Control = Me.MedicareDetailsLastVerifiedDate
        Me.MedicareDetailsLastVerifiedLayoutControl.CustomizationFormText = "M/C Details Last Verified"
        Me.MedicareDetailsLastVerifiedLayoutControl.Location = New System.Drawing.Point(0, 120)
        Me.MedicareDetailsLastVerifiedLayoutControl.Name = "MedicareDetailsLastVerifiedLayoutControl"
        Me.MedicareDetailsLastVerifiedLayoutControl.Size = New System.Drawing.Size(273, 44)
        Me.MedicareDetailsLastVerifiedLayoutControl.Text = "M/C Details Last Verified"
        Me.MedicareDetailsLastVerifiedLayoutControl.TextSize = New System.Drawing.Size(122, 13)
        Me.MedicareDetailsLastVerifiedLayoutControl.TextToControlDistance = 5
        '
        'LayoutControlGroup9
        '
        Me.LayoutControlGroup9.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.user_config_16
        Me.LayoutControlGroup9.CustomizationFormText = "Preferences"
        Me.LayoutControlGroup9.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup9.ExpandButtonVisible = True
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.PreferredPaymentTypeLayout, Me.SMSReminders, Me.PhoneReminderLayoutControl, Me.EmailReminders, Me.ThirdPartyBillLookupEditLayoutControl, Me.lciReferredBy})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 406)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(585, 120)
        Me.LayoutControlGroup9.Text = "Preferences"
        '
        'PreferredPaymentTypeLayout
        '
        Me.PreferredPaymentTypeLayout.Control = Me.PaymentTypeIDLookUpEdit
        Me.PreferredPaymentTypeLayout.CustomizationFormText = "Preferred Payment Type"
        Me.PreferredPaymentTypeLayout.Location = New System.Drawing.Point(0, 24)
        Me.PreferredPaymentTypeLayout.Name = "PreferredPaymentTypeLayout"
        Me.PreferredPaymentTypeLayout.Size = New System.Drawing.Size(283, 24)
        Me.PreferredPaymentTypeLayout.Tag = "LoadIgnore"
        Me.PreferredPaymentTypeLayout.Text = "Preferred Payment Type"
        Me.PreferredPaymentTypeLayout.TextSize = New System.Drawing.Size(118, 13)
        Me.PreferredPaymentTypeLayout.TextToControlDistance = 5
        '
        'SMSReminders
        '
        Me.SMSReminders.Control = Me.SMS_ReminderCheckEdit
        Me.SMSReminders.CustomizationFormText = "SMS Reminders"
        Me.SMSReminders.Location = New System.Drawing.Point(0, 48)
        Me.SMSReminders.Name = "SMSReminders"
        Me.SMSReminders.Size = New System.Drawing.Size(187, 23)
        Me.SMSReminders.Tag = "LoadIgnore"
        Me.SMSReminders.Text = "SMS Reminders"
        Me.SMSReminders.TextSize = New System.Drawing.Size(118, 13)
        Me.SMSReminders.TextToControlDistance = 5
        '
        'PhoneReminderLayoutControl
        '
        Me.PhoneReminderLayoutControl.Control = Me.Phone_ReminderCheckEdit
        Me.PhoneReminderLayoutControl.CustomizationFormText = "Phone Reminders"
        Me.PhoneReminderLayoutControl.Location = New System.Drawing.Point(187, 48)
        Me.PhoneReminderLayoutControl.Name = "PhoneReminderLayoutControl"
        Me.PhoneReminderLayoutControl.Size = New System.Drawing.Size(186, 23)
        Me.PhoneReminderLayoutControl.Tag = "LoadIgnore"
        Me.PhoneReminderLayoutControl.Text = "Phone Reminders"
        Me.PhoneReminderLayoutControl.TextSize = New System.Drawing.Size(118, 13)
        Me.PhoneReminderLayoutControl.TextToControlDistance = 5
        '
        'EmailReminders
        '
        Me.EmailReminders.Control = Me.Email_ReminderCheckEdit
        Me.EmailReminders.CustomizationFormText = "Email Reminders"
        Me.EmailReminders.Location = New System.Drawing.Point(373, 48)
        Me.EmailReminders.Name = "EmailReminders"
        Me.EmailReminders.Size = New System.Drawing.Size(188, 23)
        Me.EmailReminders.Tag = "LoadIgnore"
        Me.EmailReminders.Text = "Email Reminders"
        Me.EmailReminders.TextSize = New System.Drawing.Size(118, 13)
        Me.EmailReminders.TextToControlDistance = 5
        '
        'ThirdPartyBillLookupEditLayoutControl
        '
        Me.ThirdPartyBillLookupEditLayoutControl.Control = Me.ThirdPartyBillLookupEdit
        Me.ThirdPartyBillLookupEditLayoutControl.CustomizationFormText = "Bill to..."
        Me.ThirdPartyBillLookupEditLayoutControl.Location = New System.Drawing.Point(283, 24)
        Me.ThirdPartyBillLookupEditLayoutControl.Name = "ThirdPartyBillLookupEditLayoutControl"
        Me.ThirdPartyBillLookupEditLayoutControl.Size = New System.Drawing.Size(278, 24)
        Me.ThirdPartyBillLookupEditLayoutControl.Text = "Bill to..."
        Me.ThirdPartyBillLookupEditLayoutControl.TextSize = New System.Drawing.Size(118, 13)
        Me.ThirdPartyBillLookupEditLayoutControl.TextToControlDistance = 5
        '
        'lciReferredBy
        '
        Me.lciReferredBy.Control = Me.lueReferredBy
        Me.lciReferredBy.CustomizationFormText = "Referred by (Client):"
        Me.lciReferredBy.Location = New System.Drawing.Point(0, 0)
        Me.lciReferredBy.Name = "lciReferredBy"
        Me.lciReferredBy.Size = New System.Drawing.Size(561, 24)
        Me.lciReferredBy.Text = "Referred by (Client):"
        Me.lciReferredBy.TextSize = New System.Drawing.Size(118, 13)
        Me.lciReferredBy.TextToControlDistance = 5
        '
        'tbpAppointments
        '
        Me.tbpAppointments.CustomizationFormText = "Consultations"
        Me.tbpAppointments.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpConsultationLayout, Me.AppointmentList, Me.EmptySpaceItem16, Me.ConsultExplanatoryNoteLayoutControl})
        Me.tbpAppointments.Location = New System.Drawing.Point(0, 0)
        Me.tbpAppointments.Name = "tbpAppointments"
        Me.tbpAppointments.OptionsItemText.TextToControlDistance = 5
        Me.tbpAppointments.Size = New System.Drawing.Size(882, 619)
        Me.tbpAppointments.Tag = "LoadIgnore"
        Me.tbpAppointments.Text = "Consultations"
        '
        'grpConsultationLayout
        '
        Me.grpConsultationLayout.CustomizationFormText = "Consultation Details Main Tab"
        Me.grpConsultationLayout.Location = New System.Drawing.Point(0, 30)
        Me.grpConsultationLayout.Name = "grpConsultationLayout"
        Me.grpConsultationLayout.SelectedTabPage = Me.grpConsultationDetails
        Me.grpConsultationLayout.SelectedTabPageIndex = 0
        Me.grpConsultationLayout.Size = New System.Drawing.Size(882, 589)
        Me.grpConsultationLayout.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpConsultationDetails})
        Me.grpConsultationLayout.Text = "Consultation Details Main Tab"
        '
        'grpConsultationDetails
        '
        Me.grpConsultationDetails.CustomizationFormText = "Consultation Details Tab"
        Me.grpConsultationDetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.MedicalConditionsGrid, Me.MedicationGridLayoutControl})
        Me.grpConsultationDetails.Location = New System.Drawing.Point(0, 0)
        Me.grpConsultationDetails.Name = "grpConsultationDetails"
        Me.grpConsultationDetails.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.grpConsultationDetails.OptionsItemText.TextToControlDistance = 5
        Me.grpConsultationDetails.Size = New System.Drawing.Size(858, 542)
        Me.grpConsultationDetails.Tag = "LoadIgnore"
        Me.grpConsultationDetails.Text = "Consultation Details"
        '
        'MedicalConditionsGrid
        '
        Me.MedicalConditionsGrid.Control = Me.ClientMedicalConditionsGridControl
        Me.MedicalConditionsGrid.CustomizationFormText = "Medical Conditions"
        Me.MedicalConditionsGrid.Location = New System.Drawing.Point(0, 0)
        Me.MedicalConditionsGrid.Name = "MedicalConditionsGrid"
        Me.MedicalConditionsGrid.Size = New System.Drawing.Size(858, 252)
        Me.MedicalConditionsGrid.Tag = "LoadIgnore"
        Me.MedicalConditionsGrid.Text = "Medical Conditions"
        Me.MedicalConditionsGrid.TextSize = New System.Drawing.Size(88, 13)
        Me.MedicalConditionsGrid.TextToControlDistance = 5
        '
        'MedicationGridLayoutControl
        '
        Me.MedicationGridLayoutControl.Control = Me.ClientMedicationsGridControl
        Me.MedicationGridLayoutControl.CustomizationFormText = "Medication"
        Me.MedicationGridLayoutControl.Location = New System.Drawing.Point(0, 252)
        Me.MedicationGridLayoutControl.Name = "MedicationGridLayoutControl"
        Me.MedicationGridLayoutControl.Size = New System.Drawing.Size(858, 290)
        Me.MedicationGridLayoutControl.Tag = "LoadIgnore"
        Me.MedicationGridLayoutControl.Text = "Medication"
        Me.MedicationGridLayoutControl.TextSize = New System.Drawing.Size(88, 13)
        Me.MedicationGridLayoutControl.TextToControlDistance = 5
        '
        'AppointmentList
        '
        Me.AppointmentList.Control = Me.AppointmentLookUpEdit
        Me.AppointmentList.CustomizationFormText = "Appointment"
        Me.AppointmentList.Location = New System.Drawing.Point(0, 0)
        Me.AppointmentList.Name = "AppointmentList"
        Me.AppointmentList.Size = New System.Drawing.Size(327, 30)
        Me.AppointmentList.Tag = "LoadIgnore"
        Me.AppointmentList.Text = "Show Consultation:"
        Me.AppointmentList.TextSize = New System.Drawing.Size(93, 13)
        Me.AppointmentList.TextToControlDistance = 5
        '
        'EmptySpaceItem16
        '
        Me.EmptySpaceItem16.AllowHotTrack = False
    End Sub
End Class
