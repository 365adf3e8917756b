Partial Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IOptions


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.LayoutControl2.Controls.Add(Me.teBankSuburb)
        Me.LayoutControl2.Controls.Add(Me.txtGSTRate)
        Me.LayoutControl2.Controls.Add(Me.LocationTextEdit)
        Me.LayoutControl2.Controls.Add(Me.LocationFaxTextEdit)
        Me.LayoutControl2.Controls.Add(Me.teBankAccountName)
        Me.LayoutControl2.Controls.Add(Me.LocationAddressLine1TextEdit)
        Me.LayoutControl2.Controls.Add(Me.LocationAddressLine2TextEdit)
        Me.LayoutControl2.Controls.Add(Me.LocationEmailTextEdit)
        Me.LayoutControl2.Controls.Add(Me.PostcodeIDLookUpEdit)
        Me.LayoutControl2.Controls.Add(Me.LocationPhoneTextEdit)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        Me.LayoutControl2.Size = New System.Drawing.Size(531, 630)
        Me.LayoutControl2.TabIndex = 22
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'txtLocationAbbreviation
        '
        Me.txtLocationAbbreviation.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationAbbreviation", True))
        Me.txtLocationAbbreviation.Location = New System.Drawing.Point(392, 260)
        Me.txtLocationAbbreviation.Name = "txtLocationAbbreviation"
        Me.txtLocationAbbreviation.Size = New System.Drawing.Size(114, 20)
        Me.txtLocationAbbreviation.StyleController = Me.LayoutControl2
        Me.txtLocationAbbreviation.TabIndex = 7
        '
        'LocationsBindingSource
        '
        Me.LocationsBindingSource.DataMember = "Locations"
        '
        'chkLocationInactive
        '
        Me.chkLocationInactive.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationInactive", True))
        Me.chkLocationInactive.Location = New System.Drawing.Point(150, 260)
        Me.chkLocationInactive.Name = "chkLocationInactive"
        Me.chkLocationInactive.Properties.Caption = ""
        Me.chkLocationInactive.Size = New System.Drawing.Size(111, 19)
        Me.chkLocationInactive.StyleController = Me.LayoutControl2
        Me.chkLocationInactive.TabIndex = 20
        '
        'teBankAccountNumber
        '
        Me.teBankAccountNumber.Location = New System.Drawing.Point(211, 440)
        Me.teBankAccountNumber.Name = "teBankAccountNumber"
        Me.teBankAccountNumber.Size = New System.Drawing.Size(189, 20)
        Me.teBankAccountNumber.StyleController = Me.LayoutControl2
        Me.teBankAccountNumber.TabIndex = 9
        '
        'txtDivisionOfGP
        '
        Me.txtDivisionOfGP.Location = New System.Drawing.Point(211, 585)
        Me.txtDivisionOfGP.Name = "txtDivisionOfGP"
        Me.txtDivisionOfGP.Size = New System.Drawing.Size(295, 20)
        Me.txtDivisionOfGP.StyleController = Me.LayoutControl2
        Me.txtDivisionOfGP.TabIndex = 21
        '
        'LocationsDataNavigator
        '
        Me.LocationsDataNavigator.Buttons.Append.Hint = "Add Location"
        Me.LocationsDataNavigator.Buttons.CancelEdit.Visible = False
        Me.LocationsDataNavigator.Buttons.EndEdit.Visible = False
        Me.LocationsDataNavigator.Buttons.First.Hint = "First Location in list"
        Me.LocationsDataNavigator.Buttons.Last.Hint = "Last Location in list"
        Me.LocationsDataNavigator.Buttons.Next.Hint = "Next Location in list"
        Me.LocationsDataNavigator.Buttons.NextPage.Visible = False
        Me.LocationsDataNavigator.Buttons.Prev.Hint = "Previous Location in list"
        Me.LocationsDataNavigator.Buttons.PrevPage.Visible = False
        Me.LocationsDataNavigator.Buttons.Remove.Hint = "Remove Location"
        Me.LocationsDataNavigator.Buttons.Remove.Visible = False
        Me.LocationsDataNavigator.DataSource = Me.LocationsBindingSource
        Me.LocationsDataNavigator.Location = New System.Drawing.Point(383, 78)
        Me.LocationsDataNavigator.Name = "LocationsDataNavigator"
        Me.LocationsDataNavigator.Size = New System.Drawing.Size(123, 19)
        Me.LocationsDataNavigator.StyleController = Me.LayoutControl2
        Me.LocationsDataNavigator.TabIndex = 9
        Me.LocationsDataNavigator.Text = "DataNavigator1"
        '
        'txtABN
        '
        Me.txtABN.Location = New System.Drawing.Point(211, 336)
        Me.txtABN.Name = "txtABN"
        Me.txtABN.Size = New System.Drawing.Size(189, 20)
        Me.txtABN.StyleController = Me.LayoutControl2
        Me.txtABN.TabIndex = 7
        '
        'teBSBNumber
        '
        Me.teBSBNumber.Location = New System.Drawing.Point(211, 414)
        Me.teBSBNumber.Name = "teBSBNumber"
        Me.teBSBNumber.Size = New System.Drawing.Size(189, 20)
        Me.teBSBNumber.StyleController = Me.LayoutControl2
        Me.teBSBNumber.TabIndex = 8
        '
        'teBankName
        '
        Me.teBankName.Location = New System.Drawing.Point(211, 362)
        Me.teBankName.Name = "teBankName"
        Me.teBankName.Size = New System.Drawing.Size(295, 20)
        Me.teBankName.StyleController = Me.LayoutControl2
        Me.teBankName.TabIndex = 7
        '
        'LocationColourColorEdit
        '
        Me.LocationColourColorEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationColour", True))
        Me.LocationColourColorEdit.EditValue = System.Drawing.Color.Empty
        Me.LocationColourColorEdit.Location = New System.Drawing.Point(150, 234)
        Me.LocationColourColorEdit.Name = "LocationColourColorEdit"
        Me.LocationColourColorEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LocationColourColorEdit.Properties.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LocationColourColorEdit.Properties.StoreColorAsInteger = True
        Me.LocationColourColorEdit.Size = New System.Drawing.Size(356, 20)
        Me.LocationColourColorEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Text = "Location Colour"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "This is the colour displayed in the Appointment Book that signifies this location."
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        SuperToolTip2.Items.Add(ToolTipItem1)
        Me.LocationColourColorEdit.SuperTip = SuperToolTip2
        Me.LocationColourColorEdit.TabIndex = 8
        Me.LocationColourColorEdit.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'PracticeNameTextEdit
        '
        Me.PracticeNameTextEdit.EditValue = "vellaLix Name"
        Me.PracticeNameTextEdit.Location = New System.Drawing.Point(198, 12)
        Me.PracticeNameTextEdit.Name = "PracticeNameTextEdit"
        Me.PracticeNameTextEdit.Size = New System.Drawing.Size(321, 20)
        Me.PracticeNameTextEdit.StyleController = Me.LayoutControl2
        Me.PracticeNameTextEdit.TabIndex = 0
        '
        'teBankSuburb
        '
        Me.teBankSuburb.Location = New System.Drawing.Point(211, 388)
        Me.teBankSuburb.Name = "teBankSuburb"
        Me.teBankSuburb.Size = New System.Drawing.Size(295, 20)
        Me.teBankSuburb.StyleController = Me.LayoutControl2
        Me.teBankSuburb.TabIndex = 5
        '
        'txtGSTRate
        '
        Me.txtGSTRate.EditValue = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.txtGSTRate.Location = New System.Drawing.Point(211, 559)
        Me.txtGSTRate.Name = "txtGSTRate"
        Me.txtGSTRate.Properties.Mask.EditMask = "f1"
        Me.txtGSTRate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtGSTRate.Size = New System.Drawing.Size(295, 20)
        Me.txtGSTRate.StyleController = Me.LayoutControl2
        Me.txtGSTRate.TabIndex = 1
        '
        'LocationTextEdit
        '
        Me.LocationTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "Location", True))
        Me.LocationTextEdit.Location = New System.Drawing.Point(150, 78)
        Me.LocationTextEdit.Name = "LocationTextEdit"
        Me.LocationTextEdit.Size = New System.Drawing.Size(227, 20)
        Me.LocationTextEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Text = "Location Name"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "This is the commonly used name to describe your location." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Usually it is the Suburb" & _
    " in which your Practice is located"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.LocationTextEdit.SuperTip = SuperToolTip3
        Me.LocationTextEdit.TabIndex = 0
        '
        'LocationFaxTextEdit
        '
        Me.LocationFaxTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationFax", True))
        Me.LocationFaxTextEdit.Location = New System.Drawing.Point(394, 182)
        Me.LocationFaxTextEdit.Name = "LocationFaxTextEdit"
        Me.LocationFaxTextEdit.Size = New System.Drawing.Size(112, 20)
        Me.LocationFaxTextEdit.StyleController = Me.LayoutControl2
        Me.LocationFaxTextEdit.TabIndex = 6
        '
        'teBankAccountName
        '
        Me.teBankAccountName.Location = New System.Drawing.Point(211, 466)
        Me.teBankAccountName.Name = "teBankAccountName"
        Me.teBankAccountName.Size = New System.Drawing.Size(295, 20)
        Me.teBankAccountName.StyleController = Me.LayoutControl2
        Me.teBankAccountName.TabIndex = 4
        '
        'LocationAddressLine1TextEdit
        '
        Me.LocationAddressLine1TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationAddressLine1", True))
        Me.LocationAddressLine1TextEdit.Location = New System.Drawing.Point(150, 104)
        Me.LocationAddressLine1TextEdit.Name = "LocationAddressLine1TextEdit"
        Me.LocationAddressLine1TextEdit.Size = New System.Drawing.Size(356, 20)
        Me.LocationAddressLine1TextEdit.StyleController = Me.LayoutControl2
        Me.LocationAddressLine1TextEdit.TabIndex = 1
        '
        'LocationAddressLine2TextEdit
        '
        Me.LocationAddressLine2TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationAddressLine2", True))
        Me.LocationAddressLine2TextEdit.Location = New System.Drawing.Point(150, 130)
        Me.LocationAddressLine2TextEdit.Name = "LocationAddressLine2TextEdit"
        Me.LocationAddressLine2TextEdit.Size = New System.Drawing.Size(356, 20)
        Me.LocationAddressLine2TextEdit.StyleController = Me.LayoutControl2
        Me.LocationAddressLine2TextEdit.TabIndex = 2
        '
        'LocationEmailTextEdit
        '
        Me.LocationEmailTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationEmail", True))
        Me.LocationEmailTextEdit.Location = New System.Drawing.Point(150, 208)
        Me.LocationEmailTextEdit.Name = "LocationEmailTextEdit"
        Me.LocationEmailTextEdit.Size = New System.Drawing.Size(356, 20)
        Me.LocationEmailTextEdit.StyleController = Me.LayoutControl2
        Me.LocationEmailTextEdit.TabIndex = 5
        '
        'PostcodeIDLookUpEdit
        '
        Me.PostcodeIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "PostcodeGUID", True))
        Me.PostcodeIDLookUpEdit.Location = New System.Drawing.Point(150, 156)
        Me.PostcodeIDLookUpEdit.Name = "PostcodeIDLookUpEdit"
        Me.PostcodeIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PostcodeIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PostcodeGUID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Suburb", "Suburb"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Postcode", "Postcode")})
        Me.PostcodeIDLookUpEdit.Properties.NullText = ""
        Me.PostcodeIDLookUpEdit.Size = New System.Drawing.Size(356, 20)
        Me.PostcodeIDLookUpEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Text = "Suburb and Postcode"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Select you Suburb or start typing to narrow down the options." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can add a new" & _
    " Postcode/Suburb via the Data Maintenance option under the Tools menu."
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        SuperToolTip1.Items.Add(ToolTipItem2)
        Me.PostcodeIDLookUpEdit.SuperTip = SuperToolTip1
        Me.PostcodeIDLookUpEdit.TabIndex = 3
        '
        'LocationPhoneTextEdit
        '
        Me.LocationPhoneTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.LocationsBindingSource, "LocationPhone", True))
        Me.LocationPhoneTextEdit.Location = New System.Drawing.Point(150, 182)
        Me.LocationPhoneTextEdit.Name = "LocationPhoneTextEdit"
        Me.LocationPhoneTextEdit.Size = New System.Drawing.Size(113, 20)
        Me.LocationPhoneTextEdit.StyleController = Me.LayoutControl2
        Me.LocationPhoneTextEdit.TabIndex = 4
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4, Me.LayoutControlGroup5, Me.LayoutControlGroup7, Me.LayoutControlItem19, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(531, 630)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18, Me.LayoutControlItem17})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 515)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(511, 95)
        Me.LayoutControlGroup4.Text = "Other Details"
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.txtGSTRate
        Me.LayoutControlItem18.CustomizationFormText = "GST/Sales Tax Rate (%):"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem18.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem18.Text = "GST/Sales Tax Rate (%):"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(183, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.txtDivisionOfGP
        Me.LayoutControlItem17.CustomizationFormText = "Division of General Practice:"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem17.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem17.Text = "Division of General Practice:"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(183, 13)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem31, Me.LayoutControlItem26, Me.LayoutControlItem30})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(511, 251)
        Me.LayoutControlGroup5.Text = "Locations"
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.LocationTextEdit
        Me.LayoutControlItem20.CustomizationFormText = "Name:"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(358, 26)
        Me.LayoutControlItem20.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem20.Text = "Name:"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem20.TextToControlDistance = 5
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.LocationAddressLine1TextEdit
        Me.LayoutControlItem21.CustomizationFormText = "Address Line 1:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem21.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem21.Text = "Address Line 1:"
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem21.TextToControlDistance = 5
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.LocationAddressLine2TextEdit
        Me.LayoutControlItem22.CustomizationFormText = "Address Line 2:"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem22.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem22.Text = "Address Line 2:"
        Me.LayoutControlItem22.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem22.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.PostcodeIDLookUpEdit
        Me.LayoutControlItem23.CustomizationFormText = "Suburb/Postcode:"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem23.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem23.Text = "Suburb/Postcode:"
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem23.TextToControlDistance = 5
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.LocationPhoneTextEdit
        Me.LayoutControlItem24.CustomizationFormText = "Phone:"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(244, 26)
        Me.LayoutControlItem24.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem24.Text = "Phone:"
        Me.LayoutControlItem24.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem24.TextToControlDistance = 5
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.LocationEmailTextEdit
        Me.LayoutControlItem25.CustomizationFormText = "Email:"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem25.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem25.Text = "Email:"
        Me.LayoutControlItem25.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem25.TextToControlDistance = 5
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.LocationColourColorEdit
        Me.LayoutControlItem28.CustomizationFormText = "Colour:"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem28.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem28.Text = "Colour:"
        Me.LayoutControlItem28.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem28.TextToControlDistance = 5
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.chkLocationInactive
        Me.LayoutControlItem29.CustomizationFormText = "Inactive:"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(242, 26)
        Me.LayoutControlItem29.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem29.Text = "Inactive:"
        Me.LayoutControlItem29.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem29.TextToControlDistance = 5
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.LocationsDataNavigator
        Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem31"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(358, 0)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem31.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem31.Text = "LayoutControlItem31"
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextToControlDistance = 0
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.LocationFaxTextEdit
        Me.LayoutControlItem26.CustomizationFormText = "Fax:"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(244, 104)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(243, 26)
        Me.LayoutControlItem26.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem26.Text = "Fax:"
        Me.LayoutControlItem26.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem26.TextToControlDistance = 5
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.txtLocationAbbreviation
        Me.LayoutControlItem30.CustomizationFormText = "Abbreviation (3 char.):"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(242, 182)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(245, 26)
        Me.LayoutControlItem30.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem30.Text = "Abbreviation (3 char.):"
        Me.LayoutControlItem30.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(120, 13)
        Me.LayoutControlItem30.TextToControlDistance = 5
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup7.CustomizationFormText = "Bank Details"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem27, Me.LayoutControlItem9, Me.LayoutControlItem7, Me.LayoutControlItem13, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LayoutControlItem5, Me.LayoutControlItem16, Me.EmptySpaceItem2})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 292)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(511, 199)
        Me.LayoutControlGroup7.Text = "Bank Details"
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.txtABN
        Me.LayoutControlItem27.CustomizationFormText = "A.B.N. (Registered Business Number)"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(381, 26)
        Me.LayoutControlItem27.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem27.Text = "A.B.N. (Registered Business Number):"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(183, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.teBankName
        Me.LayoutControlItem9.CustomizationFormText = "Bank Name:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem9.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem9.Text = "Bank Name:"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(183, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.teBankSuburb
        Me.LayoutControlItem7.CustomizationFormText = "Bank Suburb:"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem7.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem7.Text = "Bank Suburb/Branch:"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(183, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.teBSBNumber
        Me.LayoutControlItem13.CustomizationFormText = "Account B.S.B. Number:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(381, 26)
        Me.LayoutControlItem13.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem13.Text = "Account B.S.B. Number:"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(183, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(381, 0)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(381, 78)
        Me.EmptySpaceItem4.MaxSize = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.teBankAccountName
        Me.LayoutControlItem5.CustomizationFormText = "Account Name:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(487, 26)
        Me.LayoutControlItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem5.Text = "Account Name:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(183, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.teBankAccountNumber
        Me.LayoutControlItem16.CustomizationFormText = "Account Number:"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(381, 26)
        Me.LayoutControlItem16.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem16.Text = "Account Number:"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(183, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(381, 104)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(106, 26)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.PracticeNameTextEdit
    End Sub

End Class
