Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecureMessaging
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
        Me.PKICertificateEmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.btnMedObjectsDropFolder = New DevExpress.XtraEditors.ButtonEdit()
        Me.MedicalObjectsHelpHyperLinkEdit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.chkMedicalObjectsActive = New DevExpress.XtraEditors.CheckEdit()
        Me.ReferralNetPasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferralNetUserIDTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferralNetHelpHyperLinkEdit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.ArgusHelpHyperLinkEdit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.ArgusDatabaseComputerNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ArgusPasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.chkArgusActive = New DevExpress.XtraEditors.CheckEdit()
        Me.chkReferralNetActive = New DevExpress.XtraEditors.CheckEdit()
        Me.btnReferralNetOutgoing = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlItemReferralNetOutbox = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroupReferralNet = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReferralNetHelpLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReferralNetUserIDLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReferralNetPasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PKICertificateEmailLayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlGroupArgus = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ArgusPasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ArgusDatabaseComputerNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroupMedicalObjects = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.MedicalObjectsActiveLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PKICertificateEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMedObjectsDropFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalObjectsHelpHyperLinkEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMedicalObjectsActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetUserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetHelpHyperLinkEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusHelpHyperLinkEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusDatabaseComputerNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArgusActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReferralNetActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnReferralNetOutgoing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemReferralNetOutbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupReferralNet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetHelpLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetUserIDLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetPasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PKICertificateEmailLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupArgus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusPasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusDatabaseComputerNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupMedicalObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalObjectsActiveLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.PKICertificateEmailTextEdit)
        Me.LayoutControl1.Controls.Add(Me.btnMedObjectsDropFolder)
        Me.LayoutControl1.Controls.Add(Me.MedicalObjectsHelpHyperLinkEdit)
        Me.LayoutControl1.Controls.Add(Me.chkMedicalObjectsActive)
        Me.LayoutControl1.Controls.Add(Me.ReferralNetPasswordTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ReferralNetUserIDTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ReferralNetHelpHyperLinkEdit)
        Me.LayoutControl1.Controls.Add(Me.ArgusHelpHyperLinkEdit)
        Me.LayoutControl1.Controls.Add(Me.ArgusDatabaseComputerNameTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ArgusPasswordTextEdit)
        Me.LayoutControl1.Controls.Add(Me.chkArgusActive)
        Me.LayoutControl1.Controls.Add(Me.chkReferralNetActive)
        Me.LayoutControl1.Controls.Add(Me.btnReferralNetOutgoing)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItemReferralNetOutbox})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(424, 493)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'PKICertificateEmailTextEdit
        '
        Me.PKICertificateEmailTextEdit.Location = New System.Drawing.Point(179, 126)
        Me.PKICertificateEmailTextEdit.Name = "PKICertificateEmailTextEdit"
        Me.PKICertificateEmailTextEdit.Size = New System.Drawing.Size(228, 20)
        Me.PKICertificateEmailTextEdit.StyleController = Me.LayoutControl1
        Me.PKICertificateEmailTextEdit.TabIndex = 17
        '
        'btnMedObjectsDropFolder
        '
        Me.btnMedObjectsDropFolder.Location = New System.Drawing.Point(181, 315)
        Me.btnMedObjectsDropFolder.Name = "btnMedObjectsDropFolder"
        Me.btnMedObjectsDropFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnMedObjectsDropFolder.Size = New System.Drawing.Size(224, 20)
        Me.btnMedObjectsDropFolder.StyleController = Me.LayoutControl1
        Me.btnMedObjectsDropFolder.TabIndex = 16
        '
        'MedicalObjectsHelpHyperLinkEdit
        '
        Me.MedicalObjectsHelpHyperLinkEdit.EditValue = "Medical-Objects Configuration Help"
        Me.MedicalObjectsHelpHyperLinkEdit.Location = New System.Drawing.Point(214, 291)
        Me.MedicalObjectsHelpHyperLinkEdit.Name = "MedicalObjectsHelpHyperLinkEdit"
        Me.MedicalObjectsHelpHyperLinkEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.MedicalObjectsHelpHyperLinkEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.MedicalObjectsHelpHyperLinkEdit.Properties.Caption = "Medical-Objects Configuration Help"
        Me.MedicalObjectsHelpHyperLinkEdit.Size = New System.Drawing.Size(191, 20)
        Me.MedicalObjectsHelpHyperLinkEdit.StyleController = Me.LayoutControl1
        Me.MedicalObjectsHelpHyperLinkEdit.TabIndex = 15
        '
        'chkMedicalObjectsActive
        '
        Me.chkMedicalObjectsActive.Location = New System.Drawing.Point(19, 291)
        Me.chkMedicalObjectsActive.Name = "chkMedicalObjectsActive"
        Me.chkMedicalObjectsActive.Properties.Caption = "Active"
        Me.chkMedicalObjectsActive.Size = New System.Drawing.Size(191, 19)
        Me.chkMedicalObjectsActive.StyleController = Me.LayoutControl1
        Me.chkMedicalObjectsActive.TabIndex = 14
        '
        'ReferralNetPasswordTextEdit
        '
        Me.ReferralNetPasswordTextEdit.Location = New System.Drawing.Point(179, 102)
        Me.ReferralNetPasswordTextEdit.Name = "ReferralNetPasswordTextEdit"
        Me.ReferralNetPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ReferralNetPasswordTextEdit.Size = New System.Drawing.Size(228, 20)
        Me.ReferralNetPasswordTextEdit.StyleController = Me.LayoutControl1
        Me.ReferralNetPasswordTextEdit.TabIndex = 13
        '
        'ReferralNetUserIDTextEdit
        '
        Me.ReferralNetUserIDTextEdit.Location = New System.Drawing.Point(179, 78)
        Me.ReferralNetUserIDTextEdit.Name = "ReferralNetUserIDTextEdit"
        Me.ReferralNetUserIDTextEdit.Size = New System.Drawing.Size(228, 20)
        Me.ReferralNetUserIDTextEdit.StyleController = Me.LayoutControl1
        Me.ReferralNetUserIDTextEdit.TabIndex = 12
        '
        'ReferralNetHelpHyperLinkEdit
        '
        Me.ReferralNetHelpHyperLinkEdit.EditValue = "ReferralNet Configuration Help"
        Me.ReferralNetHelpHyperLinkEdit.Location = New System.Drawing.Point(214, 37)
        Me.ReferralNetHelpHyperLinkEdit.Name = "ReferralNetHelpHyperLinkEdit"
        Me.ReferralNetHelpHyperLinkEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.ReferralNetHelpHyperLinkEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ReferralNetHelpHyperLinkEdit.Properties.Caption = "ReferralNet Configuration Help"
        Me.ReferralNetHelpHyperLinkEdit.Size = New System.Drawing.Size(193, 20)
        Me.ReferralNetHelpHyperLinkEdit.StyleController = Me.LayoutControl1
        Me.ReferralNetHelpHyperLinkEdit.TabIndex = 11
        '
        'ArgusHelpHyperLinkEdit
        '
        Me.ArgusHelpHyperLinkEdit.EditValue = ""
        Me.ArgusHelpHyperLinkEdit.Location = New System.Drawing.Point(214, 182)
        Me.ArgusHelpHyperLinkEdit.Name = "ArgusHelpHyperLinkEdit"
        Me.ArgusHelpHyperLinkEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.ArgusHelpHyperLinkEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ArgusHelpHyperLinkEdit.Properties.Caption = "Argus Configuration Help"
        Me.ArgusHelpHyperLinkEdit.Size = New System.Drawing.Size(191, 20)
        Me.ArgusHelpHyperLinkEdit.StyleController = Me.LayoutControl1
        Me.ArgusHelpHyperLinkEdit.TabIndex = 10
        '
        'ArgusDatabaseComputerNameTextEdit
        '
        Me.ArgusDatabaseComputerNameTextEdit.Location = New System.Drawing.Point(181, 209)
        Me.ArgusDatabaseComputerNameTextEdit.Name = "ArgusDatabaseComputerNameTextEdit"
        Me.ArgusDatabaseComputerNameTextEdit.Size = New System.Drawing.Size(224, 20)
        Me.ArgusDatabaseComputerNameTextEdit.StyleController = Me.LayoutControl1
        Me.ArgusDatabaseComputerNameTextEdit.TabIndex = 9
        '
        'ArgusPasswordTextEdit
        '
        Me.ArgusPasswordTextEdit.Location = New System.Drawing.Point(181, 233)
        Me.ArgusPasswordTextEdit.Name = "ArgusPasswordTextEdit"
        Me.ArgusPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ArgusPasswordTextEdit.Size = New System.Drawing.Size(224, 20)
        Me.ArgusPasswordTextEdit.StyleController = Me.LayoutControl1
        Me.ArgusPasswordTextEdit.TabIndex = 8
        '
        'chkArgusActive
        '
        Me.chkArgusActive.Location = New System.Drawing.Point(21, 184)
        Me.chkArgusActive.Name = "chkArgusActive"
        Me.chkArgusActive.Properties.Caption = "Active"
        Me.chkArgusActive.Size = New System.Drawing.Size(187, 19)
        Me.chkArgusActive.StyleController = Me.LayoutControl1
        Me.chkArgusActive.TabIndex = 6
        '
        'chkReferralNetActive
        '
        Me.chkReferralNetActive.Location = New System.Drawing.Point(17, 37)
        Me.chkReferralNetActive.Name = "chkReferralNetActive"
        Me.chkReferralNetActive.Properties.Caption = "Active"
        Me.chkReferralNetActive.Size = New System.Drawing.Size(193, 19)
        Me.chkReferralNetActive.StyleController = Me.LayoutControl1
        Me.chkReferralNetActive.TabIndex = 5
        '
        'btnReferralNetOutgoing
        '
        Me.btnReferralNetOutgoing.Location = New System.Drawing.Point(169, 100)
        Me.btnReferralNetOutgoing.Name = "btnReferralNetOutgoing"
        Me.btnReferralNetOutgoing.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnReferralNetOutgoing.Size = New System.Drawing.Size(247, 20)
        Me.btnReferralNetOutgoing.StyleController = Me.LayoutControl1
        Me.btnReferralNetOutgoing.TabIndex = 4
        '
        'LayoutControlItemReferralNetOutbox
        '
        Me.LayoutControlItemReferralNetOutbox.Control = Me.btnReferralNetOutgoing
        Me.LayoutControlItemReferralNetOutbox.CustomizationFormText = "Outgoing Items Folder"
        Me.LayoutControlItemReferralNetOutbox.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItemReferralNetOutbox.Name = "LayoutControlItemReferralNetOutbox"
        Me.LayoutControlItemReferralNetOutbox.Size = New System.Drawing.Size(412, 24)
        Me.LayoutControlItemReferralNetOutbox.Text = "Outgoing Items Folder"
        Me.LayoutControlItemReferralNetOutbox.TextSize = New System.Drawing.Size(159, 13)
        Me.LayoutControlItemReferralNetOutbox.TextToControlDistance = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlGroupReferralNet, Me.LayoutControlGroupArgus, Me.LayoutControlGroupMedicalObjects})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(424, 493)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 334)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(404, 139)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroupReferralNet
        '
        Me.LayoutControlGroupReferralNet.CustomizationFormText = "LayoutControlGroupReferralNet"
        Me.LayoutControlGroupReferralNet.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.ReferralNetHelpLayoutControlItem, Me.ReferralNetUserIDLayoutControlItem, Me.ReferralNetPasswordLayoutControlItem, Me.PKICertificateEmailLayoutItem, Me.SimpleLabelItem1})
        Me.LayoutControlGroupReferralNet.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupReferralNet.Name = "LayoutControlGroupReferralNet"
        Me.LayoutControlGroupReferralNet.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroupReferralNet.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroupReferralNet.Size = New System.Drawing.Size(404, 143)
        Me.LayoutControlGroupReferralNet.Text = "ReferralNet (Site Certificate)"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkReferralNetActive
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(197, 24)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'ReferralNetHelpLayoutControlItem
        '
        Me.ReferralNetHelpLayoutControlItem.Control = Me.ReferralNetHelpHyperLinkEdit
        Me.ReferralNetHelpLayoutControlItem.CustomizationFormText = "ReferralNetHelpLayoutControlItem"
        Me.ReferralNetHelpLayoutControlItem.Location = New System.Drawing.Point(197, 0)
        Me.ReferralNetHelpLayoutControlItem.Name = "ReferralNetHelpLayoutControlItem"
        Me.ReferralNetHelpLayoutControlItem.Size = New System.Drawing.Size(197, 24)
        Me.ReferralNetHelpLayoutControlItem.Text = "ReferralNetHelpLayoutControlItem"
        Me.ReferralNetHelpLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ReferralNetHelpLayoutControlItem.TextToControlDistance = 0
        Me.ReferralNetHelpLayoutControlItem.TextVisible = False
        '
        'ReferralNetUserIDLayoutControlItem
        '
        Me.ReferralNetUserIDLayoutControlItem.Control = Me.ReferralNetUserIDTextEdit
        Me.ReferralNetUserIDLayoutControlItem.CustomizationFormText = "ReferralNet UserID"
        Me.ReferralNetUserIDLayoutControlItem.Location = New System.Drawing.Point(0, 41)
        Me.ReferralNetUserIDLayoutControlItem.Name = "ReferralNetUserIDLayoutControlItem"
        Me.ReferralNetUserIDLayoutControlItem.Size = New System.Drawing.Size(394, 24)
        Me.ReferralNetUserIDLayoutControlItem.Text = "ReferralNet Account Name"
        Me.ReferralNetUserIDLayoutControlItem.TextSize = New System.Drawing.Size(157, 13)
        Me.ReferralNetUserIDLayoutControlItem.TextToControlDistance = 5
        '
        'ReferralNetPasswordLayoutControlItem
        '
        Me.ReferralNetPasswordLayoutControlItem.Control = Me.ReferralNetPasswordTextEdit
        Me.ReferralNetPasswordLayoutControlItem.CustomizationFormText = "ReferralNet Password"
        Me.ReferralNetPasswordLayoutControlItem.Location = New System.Drawing.Point(0, 65)
        Me.ReferralNetPasswordLayoutControlItem.Name = "ReferralNetPasswordLayoutControlItem"
        Me.ReferralNetPasswordLayoutControlItem.Size = New System.Drawing.Size(394, 24)
        Me.ReferralNetPasswordLayoutControlItem.Text = "ReferralNet Password"
        Me.ReferralNetPasswordLayoutControlItem.TextSize = New System.Drawing.Size(157, 13)
        Me.ReferralNetPasswordLayoutControlItem.TextToControlDistance = 5
        '
        'PKICertificateEmailLayoutItem
        '
        Me.PKICertificateEmailLayoutItem.Control = Me.PKICertificateEmailTextEdit
        Me.PKICertificateEmailLayoutItem.CustomizationFormText = "PKI Certificate Email"
        Me.PKICertificateEmailLayoutItem.Location = New System.Drawing.Point(0, 89)
        Me.PKICertificateEmailLayoutItem.Name = "PKICertificateEmailLayoutItem"
        Me.PKICertificateEmailLayoutItem.Size = New System.Drawing.Size(394, 24)
        Me.PKICertificateEmailLayoutItem.Text = "PKI Certificate Email"
        Me.PKICertificateEmailLayoutItem.TextSize = New System.Drawing.Size(157, 13)
        Me.PKICertificateEmailLayoutItem.TextToControlDistance = 5
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.CustomizationFormText = "To enter an Individual Certificate, please use the 'User Administration' tab"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(394, 17)
        Me.SimpleLabelItem1.Text = "To enter an Individual Certificate, please use the 'User Administration' tab"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(354, 13)
        Me.SimpleLabelItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlGroupArgus
        '
        Me.LayoutControlGroupArgus.CustomizationFormText = "Argus Connect"
        Me.LayoutControlGroupArgus.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.ArgusPasswordLayoutControlItem, Me.ArgusDatabaseComputerNameLayoutControlItem, Me.LayoutControlItem3})
        Me.LayoutControlGroupArgus.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlGroupArgus.Name = "LayoutControlGroupArgus"
        Me.LayoutControlGroupArgus.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroupArgus.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlGroupArgus.Size = New System.Drawing.Size(404, 109)
        Me.LayoutControlGroupArgus.Text = "Argus Connect (Requires Argus V5 or above)"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkArgusActive
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(195, 27)
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'ArgusPasswordLayoutControlItem
        '
        Me.ArgusPasswordLayoutControlItem.Control = Me.ArgusPasswordTextEdit
        Me.ArgusPasswordLayoutControlItem.CustomizationFormText = "Argus Password (SYSDBA)"
        Me.ArgusPasswordLayoutControlItem.Location = New System.Drawing.Point(0, 51)
        Me.ArgusPasswordLayoutControlItem.Name = "ArgusPasswordLayoutControlItem"
        Me.ArgusPasswordLayoutControlItem.Size = New System.Drawing.Size(390, 24)
        Me.ArgusPasswordLayoutControlItem.Text = "Argus Password (argusadmin)"
        Me.ArgusPasswordLayoutControlItem.TextSize = New System.Drawing.Size(157, 13)
        Me.ArgusPasswordLayoutControlItem.TextToControlDistance = 5
        '
        'ArgusDatabaseComputerNameLayoutControlItem
        '
        Me.ArgusDatabaseComputerNameLayoutControlItem.Control = Me.ArgusDatabaseComputerNameTextEdit
        Me.ArgusDatabaseComputerNameLayoutControlItem.CustomizationFormText = "Argus Database Computer Name"
        Me.ArgusDatabaseComputerNameLayoutControlItem.Location = New System.Drawing.Point(0, 27)
        Me.ArgusDatabaseComputerNameLayoutControlItem.Name = "ArgusDatabaseComputerNameLayoutControlItem"
        Me.ArgusDatabaseComputerNameLayoutControlItem.Size = New System.Drawing.Size(390, 24)
        Me.ArgusDatabaseComputerNameLayoutControlItem.Text = "Argus Database Computer Name"
        Me.ArgusDatabaseComputerNameLayoutControlItem.TextSize = New System.Drawing.Size(157, 13)
        Me.ArgusDatabaseComputerNameLayoutControlItem.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ArgusHelpHyperLinkEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(195, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(195, 27)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlGroupMedicalObjects
        '
        Me.LayoutControlGroupMedicalObjects.CustomizationFormText = "Medical Objects"
        Me.LayoutControlGroupMedicalObjects.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.MedicalObjectsActiveLayoutControlItem, Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroupMedicalObjects.Location = New System.Drawing.Point(0, 252)
        Me.LayoutControlGroupMedicalObjects.Name = "LayoutControlGroupMedicalObjects"
        Me.LayoutControlGroupMedicalObjects.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroupMedicalObjects.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlGroupMedicalObjects.Size = New System.Drawing.Size(404, 82)
        Me.LayoutControlGroupMedicalObjects.Text = "Medical Objects"
        '
        'MedicalObjectsActiveLayoutControlItem
        '
        Me.MedicalObjectsActiveLayoutControlItem.Control = Me.chkMedicalObjectsActive
        Me.MedicalObjectsActiveLayoutControlItem.CustomizationFormText = "MedicalObjectsActiveLayoutControlItem"
        Me.MedicalObjectsActiveLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.MedicalObjectsActiveLayoutControlItem.Name = "MedicalObjectsActiveLayoutControlItem"
        Me.MedicalObjectsActiveLayoutControlItem.Size = New System.Drawing.Size(195, 24)
        Me.MedicalObjectsActiveLayoutControlItem.Text = "MedicalObjectsActiveLayoutControlItem"
        Me.MedicalObjectsActiveLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.MedicalObjectsActiveLayoutControlItem.TextToControlDistance = 0
        Me.MedicalObjectsActiveLayoutControlItem.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.MedicalObjectsHelpHyperLinkEdit
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(195, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(195, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnMedObjectsDropFolder
        Me.LayoutControlItem5.CustomizationFormText = "Output folder..."
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(390, 24)
        Me.LayoutControlItem5.Text = "Output folder..."
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(157, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SecureMessaging
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "SecureMessaging"
        Me.Size = New System.Drawing.Size(424, 493)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PKICertificateEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMedObjectsDropFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalObjectsHelpHyperLinkEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMedicalObjectsActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetUserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetHelpHyperLinkEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusHelpHyperLinkEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusDatabaseComputerNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArgusActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReferralNetActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnReferralNetOutgoing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemReferralNetOutbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupReferralNet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetHelpLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetUserIDLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetPasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PKICertificateEmailLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupArgus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusPasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusDatabaseComputerNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupMedicalObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalObjectsActiveLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnReferralNetOutgoing As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroupReferralNet As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItemReferralNetOutbox As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkArgusActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkReferralNetActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroupArgus As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ArgusPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ArgusPasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ArgusHelpHyperLinkEdit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents ArgusDatabaseComputerNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ArgusDatabaseComputerNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferralNetHelpHyperLinkEdit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents ReferralNetHelpLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferralNetPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ReferralNetUserIDTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ReferralNetUserIDLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferralNetPasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkMedicalObjectsActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents MedicalObjectsActiveLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroupMedicalObjects As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MedicalObjectsHelpHyperLinkEdit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnMedObjectsDropFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PKICertificateEmailTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PKICertificateEmailLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem

End Class
