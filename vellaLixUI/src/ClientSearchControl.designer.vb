<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientSearchControl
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
        Me.components = New System.ComponentModel.Container()
        Dim serializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientSearchControl))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.QuickTasksButton = New DevExpress.XtraEditors.DropDownButton()
        Me.QuickTaskMenu = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.barbtnitmAddEmail = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmAddDocument = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnitmSendSMS = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.rgrpSearchOrder = New DevExpress.XtraEditors.RadioGroup()
        Me.grdAppointments = New DevExpress.XtraGrid.GridControl()
        Me.gvAppointments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAppointmentGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAppointmentStartTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dteAppointmentDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.colAppointmentCancelled = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCancelled = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colGotoAppt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnGoto = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colAppointmentGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddnvoiceID = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colCancellationReason = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lnkGoToInvoice = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.ddClients = New DevExpress.XtraEditors.LookUpEdit()
        Me.ClientBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DpClientListDataSet = New vellaLix.MPBF.dpClientListDataSet()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.QuickTaskMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpSearchOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAppointments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAppointments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteAppointmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteAppointmentDate.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnGoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddnvoiceID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lnkGoToInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClients.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpClientListDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.QuickTasksButton)
        Me.LayoutControl1.Controls.Add(Me.rgrpSearchOrder)
        Me.LayoutControl1.Controls.Add(Me.grdAppointments)
        Me.LayoutControl1.Controls.Add(Me.ddClients)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(460, 482)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'QuickTasksButton
        '
        Me.QuickTasksButton.DropDownControl = Me.QuickTaskMenu
        Me.QuickTasksButton.Image = My.Resources.Resources.clients_16
        Me.QuickTasksButton.Location = New System.Drawing.Point(328, 12)
        Me.QuickTasksButton.MinimumSize = New System.Drawing.Size(120, 0)
        Me.QuickTasksButton.Name = "QuickTasksButton"
        Me.QuickTasksButton.Size = New System.Drawing.Size(120, 26)
        Me.QuickTasksButton.StyleController = Me.LayoutControl1
        Me.QuickTasksButton.TabIndex = 1
        Me.QuickTasksButton.Text = "Client Details"
        '
        'QuickTaskMenu
        '
        Me.QuickTaskMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmAddEmail), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmAddDocument), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmSendSMS)})
        Me.QuickTaskMenu.Manager = Me.BarManager1
        Me.QuickTaskMenu.Name = "QuickTaskMenu"
        '
        'barbtnitmAddEmail
        '
        Me.barbtnitmAddEmail.Caption = "Add Email"
        Me.barbtnitmAddEmail.Glyph = My.Resources.Resources.mail_add_16
        Me.barbtnitmAddEmail.Id = 0
        Me.barbtnitmAddEmail.Name = "barbtnitmAddEmail"
        '
        'barbtnitmAddDocument
        '
        Me.barbtnitmAddDocument.Caption = "Add Document"
        Me.barbtnitmAddDocument.Glyph = My.Resources.Resources.document_add_16
        Me.barbtnitmAddDocument.Id = 1
        Me.barbtnitmAddDocument.Name = "barbtnitmAddDocument"
        '
        'barbtnitmSendSMS
        '
        Me.barbtnitmSendSMS.Caption = "Send SMS"
        Me.barbtnitmSendSMS.Glyph = My.Resources.Resources.telephone_16
        Me.barbtnitmSendSMS.Id = 2
        Me.barbtnitmSendSMS.Name = "barbtnitmSendSMS"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnitmAddEmail, Me.barbtnitmAddDocument, Me.barbtnitmSendSMS})
        Me.BarManager1.MaxItemId = 4
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(460, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 482)
        Me.barDockControlBottom.Size = New System.Drawing.Size(460, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 482)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(460, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 482)
        '
        'rgrpSearchOrder
        '
        Me.rgrpSearchOrder.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", My.MySettings.Default, "ClientSearchOrder", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rgrpSearchOrder.EditValue = 0
        Me.rgrpSearchOrder.Location = New System.Drawing.Point(76, 42)
        Me.rgrpSearchOrder.Name = "rgrpSearchOrder"
        Me.rgrpSearchOrder.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "First Name"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Last Name")})
        Me.rgrpSearchOrder.Size = New System.Drawing.Size(372, 31)
        Me.rgrpSearchOrder.StyleController = Me.LayoutControl1
        Me.rgrpSearchOrder.TabIndex = 2
        '
        'grdAppointments
        '
        Me.grdAppointments.Location = New System.Drawing.Point(12, 77)
        Me.grdAppointments.MainView = Me.gvAppointments
        Me.grdAppointments.Name = "grdAppointments"
        Me.grdAppointments.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkCancelled, Me.btnGoto, Me.dteAppointmentDate, Me.lnkGoToInvoice, Me.ddnvoiceID})
        Me.grdAppointments.Size = New System.Drawing.Size(436, 367)
        Me.grdAppointments.TabIndex = 3
        Me.grdAppointments.ToolTipController = Me.ToolTipController1
        Me.grdAppointments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAppointments})
        '
        'gvAppointments
        '
        Me.gvAppointments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID, Me.colAppointmentGUID, Me.colAppointmentStartTime, Me.colAppointmentCancelled, Me.colGotoAppt, Me.colAppointmentGLGUID, Me.colCancellationReason})
        Me.gvAppointments.GridControl = Me.grdAppointments
        Me.gvAppointments.Images = Me.ImageCollection1
        Me.gvAppointments.Name = "gvAppointments"
        Me.gvAppointments.OptionsCustomization.AllowGroup = False
        Me.gvAppointments.OptionsView.ShowGroupPanel = False
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "Client GUID"
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        '
        'colAppointmentGUID
        '
        Me.colAppointmentGUID.Caption = "Appointment GUID"
        Me.colAppointmentGUID.FieldName = "AppointmentGUID"
        Me.colAppointmentGUID.Name = "colAppointmentGUID"
        '
        'colAppointmentStartTime
        '
        Me.colAppointmentStartTime.Caption = "Date/Time"
        Me.colAppointmentStartTime.ColumnEdit = Me.dteAppointmentDate
        Me.colAppointmentStartTime.FieldName = "AppointmentStartTime"
        Me.colAppointmentStartTime.Name = "colAppointmentStartTime"
        Me.colAppointmentStartTime.OptionsColumn.AllowEdit = False
        Me.colAppointmentStartTime.Visible = True
        Me.colAppointmentStartTime.VisibleIndex = 0
        Me.colAppointmentStartTime.Width = 169
        '
        'dteAppointmentDate
        '
        Me.dteAppointmentDate.AutoHeight = False
        Me.dteAppointmentDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteAppointmentDate.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.dteAppointmentDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteAppointmentDate.Name = "dteAppointmentDate"
        Me.dteAppointmentDate.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'colAppointmentCancelled
        '
        Me.colAppointmentCancelled.AppearanceHeader.Options.UseTextOptions = True
        Me.colAppointmentCancelled.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointmentCancelled.Caption = "Cancelled"
        Me.colAppointmentCancelled.ColumnEdit = Me.chkCancelled
        Me.colAppointmentCancelled.FieldName = "AppointmentCancelled"
        Me.colAppointmentCancelled.ImageAlignment = System.Drawing.StringAlignment.Far
        Me.colAppointmentCancelled.ImageIndex = 0
        Me.colAppointmentCancelled.Name = "colAppointmentCancelled"
        Me.colAppointmentCancelled.OptionsColumn.AllowEdit = False
        Me.colAppointmentCancelled.ToolTip = "Hover mouse over Cancelled checkbox to view Reason."
        Me.colAppointmentCancelled.Visible = True
        Me.colAppointmentCancelled.VisibleIndex = 1
        Me.colAppointmentCancelled.Width = 99
        '
        'chkCancelled
        '
        Me.chkCancelled.AutoHeight = False
        Me.chkCancelled.Name = "chkCancelled"
        '
        'colGotoAppt
        '
        Me.colGotoAppt.AppearanceHeader.Options.UseTextOptions = True
        Me.colGotoAppt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGotoAppt.Caption = "Go to..."
        Me.colGotoAppt.ColumnEdit = Me.btnGoto
        Me.colGotoAppt.Name = "colGotoAppt"
        Me.colGotoAppt.Visible = True
        Me.colGotoAppt.VisibleIndex = 3
        Me.colGotoAppt.Width = 80
        '
        'btnGoto
        '
        Me.btnGoto.AutoHeight = False
        Me.btnGoto.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnGoto.Name = "btnGoto"
        Me.btnGoto.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colAppointmentGLGUID
        '
        Me.colAppointmentGLGUID.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.colAppointmentGLGUID.AppearanceCell.ForeColor = System.Drawing.Color.Blue
        Me.colAppointmentGLGUID.AppearanceCell.Options.UseFont = True
        Me.colAppointmentGLGUID.AppearanceCell.Options.UseForeColor = True
        Me.colAppointmentGLGUID.Caption = "Invoice"
        Me.colAppointmentGLGUID.ColumnEdit = Me.ddnvoiceID
        Me.colAppointmentGLGUID.FieldName = "GLGUID"
        Me.colAppointmentGLGUID.Name = "colAppointmentGLGUID"
        Me.colAppointmentGLGUID.Visible = True
        Me.colAppointmentGLGUID.VisibleIndex = 2
        Me.colAppointmentGLGUID.Width = 78
        '
        'ddnvoiceID
        '
        Me.ddnvoiceID.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.ddnvoiceID.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ddnvoiceID.Appearance.Options.UseFont = True
        Me.ddnvoiceID.Appearance.Options.UseForeColor = True
        Me.ddnvoiceID.AutoHeight = False
        Me.ddnvoiceID.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.ddnvoiceID.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GLGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GLID", "Name2")})
        Me.ddnvoiceID.DisplayMember = "GLID"
        Me.ddnvoiceID.Name = "ddnvoiceID"
        Me.ddnvoiceID.NullText = "Not Invoiced"
        Me.ddnvoiceID.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.ddnvoiceID.ValueMember = "GLGUID"
        '
        'colCancellationReason
        '
        Me.colCancellationReason.Caption = "CancellationReason"
        Me.colCancellationReason.FieldName = "CancellationReason"
        Me.colCancellationReason.Name = "colCancellationReason"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "info_16.png")
        '
        'lnkGoToInvoice
        '
        Me.lnkGoToInvoice.AutoHeight = False
        Me.lnkGoToInvoice.Name = "lnkGoToInvoice"
        Me.lnkGoToInvoice.SingleClick = True
        '
        'ddClients
        '
        Me.ddClients.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientGUID", True))
        Me.ddClients.Location = New System.Drawing.Point(76, 12)
        Me.ddClients.Name = "ddClients"
        Me.ddClients.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ddClients.Properties.Appearance.Options.UseFont = True
        Me.ddClients.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClients.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Client GUID", 103, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Client First Last Name", 160, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "Client Last First Name", 160, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirstName", "First Name", 82, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LastName", "Last Name", 80, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientEntryTypeID", "Client Entry Type ID", 150, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far)})
        Me.ddClients.Properties.DataSource = Me.ClientBindingSource
        Me.ddClients.Properties.DisplayMember = "ClientFirstLastName"
        Me.ddClients.Properties.NullText = ""
        Me.ddClients.Properties.ValueMember = "ClientGUID"
        Me.ddClients.Size = New System.Drawing.Size(248, 26)
        Me.ddClients.StyleController = Me.LayoutControl1
        Me.ddClients.TabIndex = 0
        '
        'ClientBindingSource
        '
        Me.ClientBindingSource.DataMember = "Client"
        Me.ClientBindingSource.DataSource = Me.DpClientListDataSet
        '
        'DpClientListDataSet
        '
        Me.DpClientListDataSet.DataSetName = "dpClientListDataSet"
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(12, 448)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(86, 22)
        Me.btnPrint.StyleController = Me.LayoutControl1
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "Print list..."
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(460, 482)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.ddClients
        Me.LayoutControlItem1.CustomizationFormText = "Client:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(316, 30)
        Me.LayoutControlItem1.Text = "Client:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(60, 19)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grdAppointments
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 65)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(440, 371)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(90, 436)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(350, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnPrint
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 436)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(90, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.rgrpSearchOrder
        Me.LayoutControlItem3.CustomizationFormText = "Search by..."
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 30)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(440, 35)
        Me.LayoutControlItem3.Text = "Search by..."
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(60, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.QuickTasksButton
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(316, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(124, 30)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'ClientSearchControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ClientSearchControl"
        Me.Size = New System.Drawing.Size(460, 482)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.QuickTaskMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpSearchOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAppointments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAppointments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteAppointmentDate.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteAppointmentDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnGoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddnvoiceID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lnkGoToInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClients.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpClientListDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grdAppointments As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAppointments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dteAppointmentDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents chkCancelled As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents btnGoto As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ddClients As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentStartTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentCancelled As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGotoAppt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ClientBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DpClientListDataSet As MPBF.dpClientListDataSet
    Friend WithEvents rgrpSearchOrder As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colAppointmentGLGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lnkGoToInvoice As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ddInvoiceID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ddnvoiceID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents QuickTasksButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents QuickTaskMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents barbtnitmAddEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmAddDocument As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmSendSMS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents colCancellationReason As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
End Class
