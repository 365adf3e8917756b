<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientReports
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientReports))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.chkFilter = New DevExpress.XtraEditors.CheckEdit
        Me.btnExportAddresses = New DevExpress.XtraEditors.SimpleButton
        Me.btnGetData = New DevExpress.XtraEditors.SimpleButton
        Me.rgrpLastApptDate = New DevExpress.XtraEditors.RadioGroup
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrintPreview = New DevExpress.XtraEditors.SimpleButton
        Me.grdClients = New DevExpress.XtraGrid.GridControl
        Me.gvClients = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFirstName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLastName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDateOfBirth = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGender = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMailingList = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkMailingList = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colEthnicity = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSupplement = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedication = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicationCurrent = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicationPast = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicationPastDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicalCondition = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicalConditionCurrent = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicalConditionPast = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMedicalConditionPastDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReferralReason = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpLastApptDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMailingList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkFilter)
        Me.LayoutControl1.Controls.Add(Me.btnExportAddresses)
        Me.LayoutControl1.Controls.Add(Me.btnGetData)
        Me.LayoutControl1.Controls.Add(Me.rgrpLastApptDate)
        Me.LayoutControl1.Controls.Add(Me.btnExcel)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Controls.Add(Me.btnPrintPreview)
        Me.LayoutControl1.Controls.Add(Me.grdClients)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(748, 516)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkFilter
        '
        Me.chkFilter.Location = New System.Drawing.Point(554, 94)
        Me.chkFilter.Name = "chkFilter"
        Me.chkFilter.Properties.Caption = "Show/Hide Autofilter Row"
        Me.chkFilter.Size = New System.Drawing.Size(170, 19)
        Me.chkFilter.StyleController = Me.LayoutControl1
        Me.chkFilter.TabIndex = 12
        '
        'btnExportAddresses
        '
        Me.btnExportAddresses.Image = Global.vellaLix.UI.My.Resources.Resources.next_16
        Me.btnExportAddresses.Location = New System.Drawing.Point(110, 482)
        Me.btnExportAddresses.Name = "btnExportAddresses"
        Me.btnExportAddresses.Size = New System.Drawing.Size(186, 22)
        Me.btnExportAddresses.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Appearance.Image = Global.vellaLix.UI.My.Resources.Resources.next_16
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = Global.vellaLix.UI.My.Resources.Resources.next_16
        ToolTipTitleItem1.Text = "Export Contact Details..."
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Export the Contact Details for the Clients shown in the list above."
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnExportAddresses.SuperTip = SuperToolTip2
        Me.btnExportAddresses.TabIndex = 11
        Me.btnExportAddresses.Text = "Export Contact Details..."
        '
        'btnGetData
        '
        Me.btnGetData.Location = New System.Drawing.Point(554, 65)
        Me.btnGetData.Name = "btnGetData"
        Me.btnGetData.Size = New System.Drawing.Size(170, 22)
        Me.btnGetData.StyleController = Me.LayoutControl1
        Me.btnGetData.TabIndex = 9
        Me.btnGetData.Text = "Get data..."
        '
        'rgrpLastApptDate
        '
        Me.rgrpLastApptDate.EditValue = 1
        Me.rgrpLastApptDate.Location = New System.Drawing.Point(73, 65)
        Me.rgrpLastApptDate.Name = "rgrpLastApptDate"
        Me.rgrpLastApptDate.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Last Month"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Last 3 mths"), New DevExpress.XtraEditors.Controls.RadioGroupItem(6, "Last 6 mths"), New DevExpress.XtraEditors.Controls.RadioGroupItem(12, "Last 12 mths"), New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "All")})
        Me.rgrpLastApptDate.Size = New System.Drawing.Size(477, 25)
        Me.rgrpLastApptDate.StyleController = Me.LayoutControl1
        Me.rgrpLastApptDate.TabIndex = 8
        '
        'btnExcel
        '
        Me.btnExcel.Image = Global.vellaLix.UI.My.Resources.Resources.excel16
        Me.btnExcel.Location = New System.Drawing.Point(502, 482)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(140, 22)
        Me.btnExcel.StyleController = Me.LayoutControl1
        ToolTipTitleItem2.Appearance.Image = Global.vellaLix.UI.My.Resources.Resources.excel16
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = Global.vellaLix.UI.My.Resources.Resources.excel16
        ToolTipTitleItem2.Text = "Export to Excel"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Exports the list as shown above."
        SuperToolTip5.Items.Add(ToolTipTitleItem2)
        SuperToolTip5.Items.Add(ToolTipItem1)
        Me.btnExcel.SuperTip = SuperToolTip5
        Me.btnExcel.TabIndex = 7
        Me.btnExcel.Text = "Output to Excel"
        '
        'btnClose
        '
        Me.btnClose.Image = Global.vellaLix.UI.My.Resources.Resources.cancel_16
        Me.btnClose.Location = New System.Drawing.Point(646, 482)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 22)
        Me.btnClose.StyleController = Me.LayoutControl1
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Cancel"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Image = Global.vellaLix.UI.My.Resources.Resources.printer_16
        Me.btnPrintPreview.Location = New System.Drawing.Point(300, 482)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(198, 22)
        Me.btnPrintPreview.StyleController = Me.LayoutControl1
        Me.btnPrintPreview.TabIndex = 5
        Me.btnPrintPreview.Text = "Print Preview"
        '
        'grdClients
        '
        Me.grdClients.DataMember = "Client"
        Me.grdClients.Location = New System.Drawing.Point(24, 117)
        Me.grdClients.MainView = Me.gvClients
        Me.grdClients.Name = "grdClients"
        Me.grdClients.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkMailingList})
        Me.grdClients.Size = New System.Drawing.Size(700, 349)
        Me.grdClients.TabIndex = 4
        Me.grdClients.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvClients})
        '
        'gvClients
        '
        Me.gvClients.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvClients.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvClients.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvClients.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.gvClients.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.gvClients.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvClients.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvClients.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvClients.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvClients.Appearance.Empty.Options.UseBackColor = True
        Me.gvClients.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.gvClients.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.gvClients.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvClients.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvClients.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvClients.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.gvClients.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.gvClients.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvClients.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvClients.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvClients.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvClients.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvClients.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvClients.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(113, Byte), Integer))
        Me.gvClients.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvClients.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvClients.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvClients.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvClients.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.gvClients.Appearance.FocusedRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvClients.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvClients.Appearance.FocusedRow.Options.UseBorderColor = True
        Me.gvClients.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvClients.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.gvClients.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.gvClients.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvClients.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvClients.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvClients.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.gvClients.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.gvClients.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvClients.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvClients.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvClients.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvClients.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvClients.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.gvClients.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvClients.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvClients.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvClients.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvClients.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvClients.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvClients.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.gvClients.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.gvClients.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvClients.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvClients.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvClients.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.gvClients.Appearance.HideSelectionRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.gvClients.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvClients.Appearance.HideSelectionRow.Options.UseBorderColor = True
        Me.gvClients.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvClients.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.gvClients.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvClients.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvClients.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvClients.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.OddRow.Options.UseBackColor = True
        Me.gvClients.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvClients.Appearance.OddRow.Options.UseForeColor = True
        Me.gvClients.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvClients.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvClients.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.gvClients.Appearance.Preview.Options.UseBackColor = True
        Me.gvClients.Appearance.Preview.Options.UseFont = True
        Me.gvClients.Appearance.Preview.Options.UseForeColor = True
        Me.gvClients.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvClients.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.Row.Options.UseBackColor = True
        Me.gvClients.Appearance.Row.Options.UseForeColor = True
        Me.gvClients.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.gvClients.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvClients.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvClients.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvClients.Appearance.SelectedRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.gvClients.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvClients.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvClients.Appearance.SelectedRow.Options.UseBorderColor = True
        Me.gvClients.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvClients.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvClients.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvClients.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.gvClients.Appearance.VertLine.Options.UseBackColor = True
        Me.gvClients.BestFitMaxRowCount = 100
        Me.gvClients.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID, Me.colFirstName, Me.colLastName, Me.colDateOfBirth, Me.colGender, Me.colMailingList, Me.colEthnicity, Me.colSupplement, Me.colMedication, Me.colMedicationCurrent, Me.colMedicationPast, Me.colMedicationPastDate, Me.colMedicalCondition, Me.colMedicalConditionCurrent, Me.colMedicalConditionPast, Me.colMedicalConditionPastDate, Me.colReferralReason})
        Me.gvClients.GridControl = Me.grdClients
        Me.gvClients.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "MedicalConditionDescription", Me.colMedicalCondition, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "Medication", Me.colMedication, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "SupplementDescription", Me.colSupplement, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "ReferralReason", Me.colReferralReason, "")})
        Me.gvClients.Name = "gvClients"
        Me.gvClients.OptionsBehavior.Editable = False
        Me.gvClients.OptionsView.ColumnAutoWidth = False
        Me.gvClients.OptionsView.EnableAppearanceEvenRow = True
        Me.gvClients.OptionsView.EnableAppearanceOddRow = True
        Me.gvClients.OptionsView.HeaderFilterButtonShowMode = DevExpress.XtraEditors.Controls.FilterButtonShowMode.Button
        Me.gvClients.OptionsView.ShowAutoFilterRow = True
        Me.gvClients.OptionsView.ShowFooter = True
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "ClientGUID"
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        '
        'colFirstName
        '
        Me.colFirstName.Caption = "First"
        Me.colFirstName.FieldName = "FirstName"
        Me.colFirstName.Name = "colFirstName"
        Me.colFirstName.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count)})
        Me.colFirstName.Visible = True
        Me.colFirstName.VisibleIndex = 0
        '
        'colLastName
        '
        Me.colLastName.Caption = "Last"
        Me.colLastName.FieldName = "LastName"
        Me.colLastName.Name = "colLastName"
        Me.colLastName.Visible = True
        Me.colLastName.VisibleIndex = 1
        '
        'colDateOfBirth
        '
        Me.colDateOfBirth.Caption = "D.O.B."
        Me.colDateOfBirth.FieldName = "DateOfBirth"
        Me.colDateOfBirth.Name = "colDateOfBirth"
        Me.colDateOfBirth.Visible = True
        Me.colDateOfBirth.VisibleIndex = 2
        '
        'colGender
        '
        Me.colGender.Caption = "Gender"
        Me.colGender.FieldName = "Gender"
        Me.colGender.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.colGender.Name = "colGender"
        Me.colGender.Visible = True
        Me.colGender.VisibleIndex = 3
        '
        'colMailingList
        '
        Me.colMailingList.Caption = "Mailing List"
        Me.colMailingList.ColumnEdit = Me.chkMailingList
        Me.colMailingList.FieldName = "MailingList"
        Me.colMailingList.Name = "colMailingList"
        Me.colMailingList.Visible = True
        Me.colMailingList.VisibleIndex = 4
        '
        'chkMailingList
        '
        Me.chkMailingList.AutoHeight = False
        Me.chkMailingList.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.chkMailingList.Name = "chkMailingList"
        '
        'colEthnicity
        '
        Me.colEthnicity.Caption = "Ethnicity"
        Me.colEthnicity.FieldName = "Ethnicity"
        Me.colEthnicity.Name = "colEthnicity"
        Me.colEthnicity.Visible = True
        Me.colEthnicity.VisibleIndex = 5
        '
        'colSupplement
        '
        Me.colSupplement.Caption = "Supplement"
        Me.colSupplement.FieldName = "SupplementDescription"
        Me.colSupplement.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.colSupplement.Name = "colSupplement"
        Me.colSupplement.Visible = True
        Me.colSupplement.VisibleIndex = 6
        '
        'colMedication
        '
        Me.colMedication.Caption = "Medication"
        Me.colMedication.FieldName = "Medication"
        Me.colMedication.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.colMedication.Name = "colMedication"
        Me.colMedication.Visible = True
        Me.colMedication.VisibleIndex = 7
        '
        'colMedicationCurrent
        '
        Me.colMedicationCurrent.Caption = "Medication Current"
        Me.colMedicationCurrent.FieldName = "MedicationCurrent"
        Me.colMedicationCurrent.Name = "colMedicationCurrent"
        Me.colMedicationCurrent.Visible = True
        Me.colMedicationCurrent.VisibleIndex = 8
        '
        'colMedicationPast
        '
        Me.colMedicationPast.Caption = "Medication Past"
        Me.colMedicationPast.FieldName = "MedicationPast"
        Me.colMedicationPast.Name = "colMedicationPast"
        Me.colMedicationPast.Visible = True
        Me.colMedicationPast.VisibleIndex = 9
        '
        'colMedicationPastDate
        '
        Me.colMedicationPastDate.Caption = "Medication Date"
        Me.colMedicationPastDate.FieldName = "MedicationPastDate"
        Me.colMedicationPastDate.Name = "colMedicationPastDate"
        Me.colMedicationPastDate.Visible = True
        Me.colMedicationPastDate.VisibleIndex = 10
        '
        'colMedicalCondition
        '
        Me.colMedicalCondition.Caption = "Medical Condition"
        Me.colMedicalCondition.FieldName = "MedicalConditionDescription"
        Me.colMedicalCondition.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.colMedicalCondition.Name = "colMedicalCondition"
        Me.colMedicalCondition.Visible = True
        Me.colMedicalCondition.VisibleIndex = 11
        '
        'colMedicalConditionCurrent
        '
        Me.colMedicalConditionCurrent.Caption = "Medical Condition Current"
        Me.colMedicalConditionCurrent.FieldName = "MedicalConditionCurrent"
        Me.colMedicalConditionCurrent.Name = "colMedicalConditionCurrent"
        Me.colMedicalConditionCurrent.Visible = True
        Me.colMedicalConditionCurrent.VisibleIndex = 12
        '
        'colMedicalConditionPast
        '
        Me.colMedicalConditionPast.Caption = "Medical Condition Past"
        Me.colMedicalConditionPast.FieldName = "MedicalConditionPast"
        Me.colMedicalConditionPast.Name = "colMedicalConditionPast"
        Me.colMedicalConditionPast.Visible = True
        Me.colMedicalConditionPast.VisibleIndex = 13
        '
        'colMedicalConditionPastDate
        '
        Me.colMedicalConditionPastDate.Caption = "Medical Condition Date"
        Me.colMedicalConditionPastDate.FieldName = "MedicalConditionPastDate"
        Me.colMedicalConditionPastDate.Name = "colMedicalConditionPastDate"
        Me.colMedicalConditionPastDate.Visible = True
        Me.colMedicalConditionPastDate.VisibleIndex = 14
        '
        'colReferralReason
        '
        Me.colReferralReason.Caption = "Referral Reason"
        Me.colReferralReason.FieldName = "ReferralReason"
        Me.colReferralReason.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.colReferralReason.Name = "colReferralReason"
        Me.colReferralReason.Visible = True
        Me.colReferralReason.VisibleIndex = 15
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.LayoutControlGroup2, Me.LayoutControlItem8})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(748, 516)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnPrintPreview
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(288, 470)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(202, 26)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnClose
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(634, 470)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(94, 26)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnExcel
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(490, 470)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(144, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 470)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(98, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlGroup2.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlGroup2.CaptionImage = Global.vellaLix.UI.My.Resources.Resources.clients_32
        Me.LayoutControlGroup2.CustomizationFormText = "Client Details... All Clients Shown here. The list can be filtered or sorted and " & _
            "Exported to Excel or Printed.  Options in Print Preview include saving as PDF or " & _
            "in other formats."
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(728, 470)
        Me.LayoutControlGroup2.Text = "All Clients for the selected period are shown here. The list can be filtered or s" & _
            "orted and Exported to Excel or Printed.  Options in Print Preview include saving" & _
            " as PDF or in other formats. "
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem1.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LayoutControlItem1.Control = Me.grdClients
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(704, 353)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.rgrpLastApptDate
        Me.LayoutControlItem5.CustomizationFormText = "Last Appt"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(530, 29)
        Me.LayoutControlItem5.Text = "Last Appt"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(46, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnGetData
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(530, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(174, 29)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkFilter
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(530, 29)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(174, 23)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 29)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(530, 23)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnExportAddresses
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(98, 470)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(190, 26)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'ClientReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 516)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ClientReports"
        Me.Text = "Client Analysis"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpLastApptDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMailingList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintPreview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdClients As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvClients As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirstName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateOfBirth As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents colGender As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMailingList As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEthnicity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSupplement As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedication As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalCondition As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferralReason As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnGetData As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rgrpLastApptDate As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnExportAddresses As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkMailingList As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colMedicationCurrent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicationPast As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicationPastDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalConditionCurrent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalConditionPast As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalConditionPastDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class
