<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebCalendar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebCalendar))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkEnableGCalSync = New DevExpress.XtraEditors.CheckEdit()
        Me.btnTestConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.lnkGoogle = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtU = New System.Windows.Forms.TextBox()
        Me.txtP = New System.Windows.Forms.MaskedTextBox()
        Me.txtCalURL = New System.Windows.Forms.TextBox()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpGoogleCalSync = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtDaysBack = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtDaysFwd = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkEnableGCalSync.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lnkGoogle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpGoogleCalSync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDaysBack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDaysFwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtDaysFwd)
        Me.LayoutControl1.Controls.Add(Me.txtDaysBack)
        Me.LayoutControl1.Controls.Add(Me.chkEnableGCalSync)
        Me.LayoutControl1.Controls.Add(Me.btnTestConnection)
        Me.LayoutControl1.Controls.Add(Me.lnkGoogle)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.txtU)
        Me.LayoutControl1.Controls.Add(Me.txtP)
        Me.LayoutControl1.Controls.Add(Me.txtCalURL)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(447, 493)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkEnableGCalSync
        '
        Me.chkEnableGCalSync.Location = New System.Drawing.Point(10, 90)
        Me.chkEnableGCalSync.Name = "chkEnableGCalSync"
        Me.chkEnableGCalSync.Properties.Caption = "Enable Google Calendar Sync"
        Me.chkEnableGCalSync.Size = New System.Drawing.Size(427, 18)
        Me.chkEnableGCalSync.StyleController = Me.LayoutControl1
        Me.chkEnableGCalSync.TabIndex = 67
        '
        'btnTestConnection
        '
        Me.btnTestConnection.Location = New System.Drawing.Point(19, 316)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(409, 22)
        Me.btnTestConnection.StyleController = Me.LayoutControl1
        Me.btnTestConnection.TabIndex = 66
        Me.btnTestConnection.Text = "Test Credentials && Check Calendar is accessible"
        '
        'lnkGoogle
        '
        Me.lnkGoogle.EditValue = "Click here to learn where to find your Google Calendar ID."
        Me.lnkGoogle.Location = New System.Drawing.Point(19, 286)
        Me.lnkGoogle.Name = "lnkGoogle"
        Me.lnkGoogle.Properties.Appearance.Options.UseTextOptions = True
        Me.lnkGoogle.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lnkGoogle.Size = New System.Drawing.Size(409, 20)
        Me.lnkGoogle.StyleController = Me.LayoutControl1
        Me.lnkGoogle.TabIndex = 63
        '
        'LabelControl1
        '
        Me.LabelControl1.AllowHtmlString = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(10, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(427, 70)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 60
        Me.LabelControl1.Text = resources.GetString("LabelControl1.Text")
        '
        'txtU
        '
        Me.txtU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtU.Location = New System.Drawing.Point(155, 145)
        Me.txtU.Name = "txtU"
        Me.txtU.Size = New System.Drawing.Size(273, 20)
        Me.txtU.TabIndex = 19
        '
        'txtP
        '
        Me.txtP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtP.Location = New System.Drawing.Point(155, 175)
        Me.txtP.Name = "txtP"
        Me.txtP.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtP.Size = New System.Drawing.Size(273, 20)
        Me.txtP.TabIndex = 26
        '
        'txtCalURL
        '
        Me.txtCalURL.Location = New System.Drawing.Point(19, 226)
        Me.txtCalURL.Name = "txtCalURL"
        Me.txtCalURL.Size = New System.Drawing.Size(409, 20)
        Me.txtCalURL.TabIndex = 28
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.grpGoogleCalSync, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(447, 493)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem2.Control = Me.LabelControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(437, 80)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'grpGoogleCalSync
        '
        Me.grpGoogleCalSync.CustomizationFormText = "Credentials Management"
        Me.grpGoogleCalSync.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem1, Me.LayoutControlItem7, Me.LayoutControlItem5, Me.LayoutControlItem10, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.LayoutControlItem8})
        Me.grpGoogleCalSync.Location = New System.Drawing.Point(0, 108)
        Me.grpGoogleCalSync.Name = "grpGoogleCalSync"
        Me.grpGoogleCalSync.OptionsItemText.TextToControlDistance = 5
        Me.grpGoogleCalSync.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.grpGoogleCalSync.Size = New System.Drawing.Size(437, 375)
        Me.grpGoogleCalSync.Text = "Google Calendar Credentials"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtP
        Me.LayoutControlItem6.CustomizationFormText = "Network Password"
        Me.LayoutControlItem6.Image = CType(resources.GetObject("LayoutControlItem6.Image"), System.Drawing.Image)
        Me.LayoutControlItem6.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 30)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(229, 30)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem6.OptionsToolTip.ToolTip = "The password for your Google account"
        Me.LayoutControlItem6.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem6.OptionsToolTip.ToolTipTitle = "Web Calendar help"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(419, 30)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "Google Password"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(131, 16)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtU
        Me.LayoutControlItem1.CustomizationFormText = "Google Login (e.g. <myname>@gmail.com)"
        Me.LayoutControlItem1.Image = My.Resources.info_16
        Me.LayoutControlItem1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(149, 30)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem1.OptionsToolTip.ToolTip = "The login name for your Google Account (must be the full email address inc. @gmail" & _
    ".com)"
        Me.LayoutControlItem1.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem1.OptionsToolTip.ToolTipTitle = "Google Calendar help"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(419, 30)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "Google Login"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(131, 16)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtCalURL
        Me.LayoutControlItem7.CustomizationFormText = "Domain/Server"
        Me.LayoutControlItem7.Image = CType(resources.GetObject("LayoutControlItem7.Image"), System.Drawing.Image)
        Me.LayoutControlItem7.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 60)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(0, 51)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(124, 51)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem7.OptionsToolTip.ToolTip = "Your Google Calendar ID for the Calendar you wish to view your vellaLix Appointm" & _
    "ents in"
        Me.LayoutControlItem7.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem7.OptionsToolTip.ToolTipTitle = "Web Calendar help"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(419, 51)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "Google Calendar ID"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(131, 16)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.lnkGoogle
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 141)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(419, 30)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnTestConnection
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 171)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(419, 32)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 203)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(419, 135)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkEnableGCalSync
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(437, 28)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'txtDaysBack
        '
        Me.txtDaysBack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDaysBack.Location = New System.Drawing.Point(155, 256)
        Me.txtDaysBack.Name = "txtDaysBack"
        Me.txtDaysBack.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtDaysBack.Properties.Mask.EditMask = "n0"
        Me.txtDaysBack.Properties.MaxValue = New Decimal(New Integer() {14, 0, 0, 0})
        Me.txtDaysBack.Size = New System.Drawing.Size(63, 20)
        Me.txtDaysBack.StyleController = Me.LayoutControl1
        Me.txtDaysBack.TabIndex = 68
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txtDaysBack
        Me.LayoutControlItem4.CustomizationFormText = "Days in Arrears (max=14)"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 111)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(209, 30)
        Me.LayoutControlItem4.Text = "Days in Arrears (max=14)"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(131, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'txtDaysFwd
        '
        Me.txtDaysFwd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDaysFwd.Location = New System.Drawing.Point(364, 256)
        Me.txtDaysFwd.Name = "txtDaysFwd"
        Me.txtDaysFwd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtDaysFwd.Properties.Mask.EditMask = "n0"
        Me.txtDaysFwd.Properties.MaxValue = New Decimal(New Integer() {90, 0, 0, 0})
        Me.txtDaysFwd.Size = New System.Drawing.Size(64, 20)
        Me.txtDaysFwd.StyleController = Me.LayoutControl1
        Me.txtDaysFwd.TabIndex = 69
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtDaysFwd
        Me.LayoutControlItem8.CustomizationFormText = "Days in Advance (max=90)"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(209, 111)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(210, 30)
        Me.LayoutControlItem8.Text = "Days in Advance (max=90)"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(131, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'WebCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "WebCalendar"
        Me.Size = New System.Drawing.Size(447, 493)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkEnableGCalSync.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lnkGoogle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpGoogleCalSync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDaysBack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDaysFwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtU As System.Windows.Forms.TextBox
    Friend WithEvents txtP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCalURL As System.Windows.Forms.TextBox
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lnkGoogle As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents grpGoogleCalSync As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnTestConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkEnableGCalSync As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtDaysFwd As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtDaysBack As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem

End Class
