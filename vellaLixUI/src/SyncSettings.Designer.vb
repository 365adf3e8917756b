<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyncSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyncSettings))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkUploadOnly = New System.Windows.Forms.CheckBox()
        Me.txtU = New System.Windows.Forms.TextBox()
        Me.txtLocalDBName = New System.Windows.Forms.TextBox()
        Me.txtLocalSQLServer = New System.Windows.Forms.TextBox()
        Me.txtP = New System.Windows.Forms.MaskedTextBox()
        Me.txtDomain = New System.Windows.Forms.TextBox()
        Me.txtNetworkDBName = New System.Windows.Forms.TextBox()
        Me.txtNetworkSQLServer = New System.Windows.Forms.TextBox()
        Me.txtDailyDocSyncTime = New System.Windows.Forms.MaskedTextBox()
        Me.txtRemoteDocShare = New System.Windows.Forms.TextBox()
        Me.txtWebServiceEndPoint = New System.Windows.Forms.TextBox()
        Me.btnLogFileBrowse = New System.Windows.Forms.Button()
        Me.txtRemoteDocServer = New System.Windows.Forms.TextBox()
        Me.txtLocalDocumentFolder = New System.Windows.Forms.TextBox()
        Me.txtLogLocation = New System.Windows.Forms.TextBox()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkUploadOnly)
        Me.LayoutControl1.Controls.Add(Me.txtU)
        Me.LayoutControl1.Controls.Add(Me.txtLocalDBName)
        Me.LayoutControl1.Controls.Add(Me.txtLocalSQLServer)
        Me.LayoutControl1.Controls.Add(Me.txtP)
        Me.LayoutControl1.Controls.Add(Me.txtDomain)
        Me.LayoutControl1.Controls.Add(Me.txtNetworkDBName)
        Me.LayoutControl1.Controls.Add(Me.txtNetworkSQLServer)
        Me.LayoutControl1.Controls.Add(Me.txtDailyDocSyncTime)
        Me.LayoutControl1.Controls.Add(Me.txtRemoteDocShare)
        Me.LayoutControl1.Controls.Add(Me.txtWebServiceEndPoint)
        Me.LayoutControl1.Controls.Add(Me.btnLogFileBrowse)
        Me.LayoutControl1.Controls.Add(Me.txtRemoteDocServer)
        Me.LayoutControl1.Controls.Add(Me.txtLocalDocumentFolder)
        Me.LayoutControl1.Controls.Add(Me.txtLogLocation)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(424, 493)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkUploadOnly
        '
        Me.chkUploadOnly.Checked = True
        Me.chkUploadOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUploadOnly.Location = New System.Drawing.Point(173, 326)
        Me.chkUploadOnly.Name = "chkUploadOnly"
        Me.chkUploadOnly.Size = New System.Drawing.Size(239, 20)
        Me.chkUploadOnly.TabIndex = 59
        Me.chkUploadOnly.UseVisualStyleBackColor = True
        '
        'txtU
        '
        Me.txtU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtU.Location = New System.Drawing.Point(173, 12)
        Me.txtU.Name = "txtU"
        Me.txtU.Size = New System.Drawing.Size(239, 20)
        Me.txtU.TabIndex = 19
        '
        'txtLocalDBName
        '
        Me.txtLocalDBName.Location = New System.Drawing.Point(173, 182)
        Me.txtLocalDBName.Name = "txtLocalDBName"
        Me.txtLocalDBName.Size = New System.Drawing.Size(239, 20)
        Me.txtLocalDBName.TabIndex = 47
        '
        'txtLocalSQLServer
        '
        Me.txtLocalSQLServer.Location = New System.Drawing.Point(173, 158)
        Me.txtLocalSQLServer.Name = "txtLocalSQLServer"
        Me.txtLocalSQLServer.Size = New System.Drawing.Size(239, 20)
        Me.txtLocalSQLServer.TabIndex = 46
        '
        'txtP
        '
        Me.txtP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtP.Location = New System.Drawing.Point(173, 36)
        Me.txtP.Name = "txtP"
        Me.txtP.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtP.Size = New System.Drawing.Size(239, 22)
        Me.txtP.TabIndex = 26
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(173, 62)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(239, 20)
        Me.txtDomain.TabIndex = 28
        '
        'txtNetworkDBName
        '
        Me.txtNetworkDBName.Location = New System.Drawing.Point(173, 134)
        Me.txtNetworkDBName.Name = "txtNetworkDBName"
        Me.txtNetworkDBName.Size = New System.Drawing.Size(239, 20)
        Me.txtNetworkDBName.TabIndex = 44
        '
        'txtNetworkSQLServer
        '
        Me.txtNetworkSQLServer.Location = New System.Drawing.Point(173, 110)
        Me.txtNetworkSQLServer.Name = "txtNetworkSQLServer"
        Me.txtNetworkSQLServer.Size = New System.Drawing.Size(239, 20)
        Me.txtNetworkSQLServer.TabIndex = 40
        '
        'txtDailyDocSyncTime
        '
        Me.txtDailyDocSyncTime.Location = New System.Drawing.Point(173, 302)
        Me.txtDailyDocSyncTime.Mask = "00:00"
        Me.txtDailyDocSyncTime.Name = "txtDailyDocSyncTime"
        Me.txtDailyDocSyncTime.Size = New System.Drawing.Size(239, 20)
        Me.txtDailyDocSyncTime.TabIndex = 56
        Me.txtDailyDocSyncTime.ValidatingType = GetType(Date)
        '
        'txtRemoteDocShare
        '
        Me.txtRemoteDocShare.Location = New System.Drawing.Point(173, 254)
        Me.txtRemoteDocShare.Name = "txtRemoteDocShare"
        Me.txtRemoteDocShare.Size = New System.Drawing.Size(239, 20)
        Me.txtRemoteDocShare.TabIndex = 53
        Me.txtRemoteDocShare.Text = "MPLive"
        '
        'txtWebServiceEndPoint
        '
        Me.txtWebServiceEndPoint.Location = New System.Drawing.Point(173, 86)
        Me.txtWebServiceEndPoint.Name = "txtWebServiceEndPoint"
        Me.txtWebServiceEndPoint.Size = New System.Drawing.Size(239, 20)
        Me.txtWebServiceEndPoint.TabIndex = 29
        '
        'btnLogFileBrowse
        '
        Me.btnLogFileBrowse.Location = New System.Drawing.Point(378, 206)
        Me.btnLogFileBrowse.Name = "btnLogFileBrowse"
        Me.btnLogFileBrowse.Size = New System.Drawing.Size(34, 20)
        Me.btnLogFileBrowse.TabIndex = 58
        Me.btnLogFileBrowse.Text = "..."
        Me.btnLogFileBrowse.UseVisualStyleBackColor = True
        '
        'txtRemoteDocServer
        '
        Me.txtRemoteDocServer.Location = New System.Drawing.Point(173, 230)
        Me.txtRemoteDocServer.Name = "txtRemoteDocServer"
        Me.txtRemoteDocServer.Size = New System.Drawing.Size(239, 20)
        Me.txtRemoteDocServer.TabIndex = 52
        Me.txtRemoteDocServer.Text = "docserver.example"
        '
        'txtLocalDocumentFolder
        '
        Me.txtLocalDocumentFolder.Location = New System.Drawing.Point(173, 278)
        Me.txtLocalDocumentFolder.Name = "txtLocalDocumentFolder"
        Me.txtLocalDocumentFolder.Size = New System.Drawing.Size(239, 20)
        Me.txtLocalDocumentFolder.TabIndex = 54
        Me.txtLocalDocumentFolder.Text = "MPLive"
        '
        'txtLogLocation
        '
        Me.txtLogLocation.Location = New System.Drawing.Point(173, 206)
        Me.txtLogLocation.Name = "txtLogLocation"
        Me.txtLogLocation.Size = New System.Drawing.Size(201, 20)
        Me.txtLogLocation.TabIndex = 50
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem19, Me.LayoutControlItem26, Me.LayoutControlItem41, Me.LayoutControlItem7, Me.LayoutControlItem16, Me.LayoutControlItem14, Me.LayoutControlItem10, Me.LayoutControlItem5, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem24, Me.LayoutControlItem6, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(424, 493)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtU
        Me.LayoutControlItem1.CustomizationFormText = "Network Username"
        Me.LayoutControlItem1.Image = My.Resources.Resources.info_16
        Me.LayoutControlItem1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem1.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem1.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem1.Text = "Network Username"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtLocalDBName
        Me.LayoutControlItem3.CustomizationFormText = "Local DB Name"
        Me.LayoutControlItem3.Image = CType(resources.GetObject("LayoutControlItem3.Image"), System.Drawing.Image)
        Me.LayoutControlItem3.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 170)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem3.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem3.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem3.Text = "Local DB Name"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.txtLocalDocumentFolder
        Me.LayoutControlItem19.CustomizationFormText = "Local Folder (Documents)"
        Me.LayoutControlItem19.Image = CType(resources.GetObject("LayoutControlItem19.Image"), System.Drawing.Image)
        Me.LayoutControlItem19.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 266)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem19.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem19.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem19.Text = "Local Folder (Documents)"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.txtDailyDocSyncTime
        Me.LayoutControlItem26.CustomizationFormText = "Full Document Sync daily at"
        Me.LayoutControlItem26.Image = CType(resources.GetObject("LayoutControlItem26.Image"), System.Drawing.Image)
        Me.LayoutControlItem26.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 290)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem26.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem26.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem26.Text = "Full Document Sync daily at"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.Control = Me.chkUploadOnly
        Me.LayoutControlItem41.CustomizationFormText = "Files - Upload only"
        Me.LayoutControlItem41.Image = My.Resources.Resources.info_16
        Me.LayoutControlItem41.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 314)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem41.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem41.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem41.Text = "Files - Upload only"
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtDomain
        Me.LayoutControlItem7.CustomizationFormText = "Domain/Server"
        Me.LayoutControlItem7.Image = CType(resources.GetObject("LayoutControlItem7.Image"), System.Drawing.Image)
        Me.LayoutControlItem7.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem7.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem7.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem7.Text = "Domain/Server"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.txtWebServiceEndPoint
        Me.LayoutControlItem16.CustomizationFormText = "Sync Web Service Address"
        Me.LayoutControlItem16.Image = CType(resources.GetObject("LayoutControlItem16.Image"), System.Drawing.Image)
        Me.LayoutControlItem16.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 74)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem16.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem16.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem16.Text = "Sync Web Service Address"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.txtNetworkSQLServer
        Me.LayoutControlItem14.CustomizationFormText = "Network SQL Server"
        Me.LayoutControlItem14.Image = CType(resources.GetObject("LayoutControlItem14.Image"), System.Drawing.Image)
        Me.LayoutControlItem14.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 98)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem14.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem14.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem14.Text = "Network SQL Server"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtNetworkDBName
        Me.LayoutControlItem10.CustomizationFormText = "Network DB Name"
        Me.LayoutControlItem10.Image = CType(resources.GetObject("LayoutControlItem10.Image"), System.Drawing.Image)
        Me.LayoutControlItem10.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 122)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem10.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem10.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem10.Text = "Network DB Name"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txtLocalSQLServer
        Me.LayoutControlItem5.CustomizationFormText = "Local SQL Server"
        Me.LayoutControlItem5.Image = CType(resources.GetObject("LayoutControlItem5.Image"), System.Drawing.Image)
        Me.LayoutControlItem5.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 146)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem5.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem5.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem5.Text = "Local SQL Server"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.txtLogLocation
        Me.LayoutControlItem21.CustomizationFormText = "Log file location"
        Me.LayoutControlItem21.Image = CType(resources.GetObject("LayoutControlItem21.Image"), System.Drawing.Image)
        Me.LayoutControlItem21.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 194)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem21.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem21.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(366, 24)
        Me.LayoutControlItem21.Text = "Log file location"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtRemoteDocServer
        Me.LayoutControlItem23.CustomizationFormText = "Remote Server (Documents)"
        Me.LayoutControlItem23.Image = CType(resources.GetObject("LayoutControlItem23.Image"), System.Drawing.Image)
        Me.LayoutControlItem23.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 218)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem23.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem23.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem23.Text = "Remote Server (Documents)"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.txtRemoteDocShare
        Me.LayoutControlItem25.CustomizationFormText = "Remote Folder (Documents)"
        Me.LayoutControlItem25.Image = CType(resources.GetObject("LayoutControlItem25.Image"), System.Drawing.Image)
        Me.LayoutControlItem25.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 242)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem25.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem25.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem25.Text = "Remote Folder (Documents)"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(157, 16)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.btnLogFileBrowse
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(366, 194)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(38, 24)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtP
        Me.LayoutControlItem6.CustomizationFormText = "Network Password"
        Me.LayoutControlItem6.Image = CType(resources.GetObject("LayoutControlItem6.Image"), System.Drawing.Image)
        Me.LayoutControlItem6.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem6.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.LayoutControlItem6.OptionsToolTip.ToolTipTitle = "Sync setup help"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(404, 26)
        Me.LayoutControlItem6.Text = "Network Password"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(157, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 338)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(404, 135)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SyncSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "SyncSettings"
        Me.Size = New System.Drawing.Size(424, 493)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents chkUploadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents txtU As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalDBName As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalSQLServer As System.Windows.Forms.TextBox
    Friend WithEvents txtP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents txtNetworkDBName As System.Windows.Forms.TextBox
    Friend WithEvents txtNetworkSQLServer As System.Windows.Forms.TextBox
    Friend WithEvents txtDailyDocSyncTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtRemoteDocShare As System.Windows.Forms.TextBox
    Friend WithEvents txtWebServiceEndPoint As System.Windows.Forms.TextBox
    Friend WithEvents btnLogFileBrowse As System.Windows.Forms.Button
    Friend WithEvents txtRemoteDocServer As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalDocumentFolder As System.Windows.Forms.TextBox
    Friend WithEvents txtLogLocation As System.Windows.Forms.TextBox
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

End Class
