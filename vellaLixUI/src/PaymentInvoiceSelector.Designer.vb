<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentInvoiceSelector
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.grdOutstandingInvoices = New DevExpress.XtraGrid.GridControl()
        Me.gvOutstandingInvoices = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGLID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTransactionDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOutstandingAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSelected = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SelectCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grdOutstandingInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvOutstandingInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnOK)
        Me.LayoutControl1.Controls.Add(Me.grdOutstandingInvoices)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(583, 222)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(386, 191)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(188, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 92
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(10, 191)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(365, 22)
        Me.btnOK.StyleController = Me.LayoutControl1
        Me.btnOK.TabIndex = 91
        Me.btnOK.Text = "&OK"
        '
        'grdOutstandingInvoices
        '
        Me.grdOutstandingInvoices.Location = New System.Drawing.Point(10, 28)
        Me.grdOutstandingInvoices.MainView = Me.gvOutstandingInvoices
        Me.grdOutstandingInvoices.Name = "grdOutstandingInvoices"
        Me.grdOutstandingInvoices.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.SelectCheckEdit})
        Me.grdOutstandingInvoices.Size = New System.Drawing.Size(564, 152)
        Me.grdOutstandingInvoices.TabIndex = 90
        Me.grdOutstandingInvoices.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvOutstandingInvoices})
        '
        'gvOutstandingInvoices
        '
        Me.gvOutstandingInvoices.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colGLGUID, Me.colGLID, Me.colTransactionDate, Me.colOutstandingAmount, Me.colInvoiceTotal, Me.colSelected})
        Me.gvOutstandingInvoices.GridControl = Me.grdOutstandingInvoices
        Me.gvOutstandingInvoices.Name = "gvOutstandingInvoices"
        Me.gvOutstandingInvoices.OptionsCustomization.AllowFilter = False
        Me.gvOutstandingInvoices.OptionsView.EnableAppearanceEvenRow = True
        Me.gvOutstandingInvoices.OptionsView.EnableAppearanceOddRow = True
        Me.gvOutstandingInvoices.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvOutstandingInvoices.OptionsView.ShowFooter = True
        Me.gvOutstandingInvoices.OptionsView.ShowGroupPanel = False
        '
        'colGLGUID
        '
        Me.colGLGUID.Caption = "GLGUID"
        Me.colGLGUID.FieldName = "InvoiceGUID"
        Me.colGLGUID.Name = "colGLGUID"
        '
        'colGLID
        '
        Me.colGLID.AppearanceCell.Options.UseTextOptions = True
        Me.colGLID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGLID.AppearanceHeader.Options.UseTextOptions = True
        Me.colGLID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGLID.Caption = "Inv. No."
        Me.colGLID.FieldName = "InvoiceID"
        Me.colGLID.Name = "colGLID"
        Me.colGLID.OptionsColumn.AllowEdit = False
        Me.colGLID.Visible = True
        Me.colGLID.VisibleIndex = 0
        Me.colGLID.Width = 71
        '
        'colTransactionDate
        '
        Me.colTransactionDate.AppearanceCell.Options.UseTextOptions = True
        Me.colTransactionDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTransactionDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colTransactionDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTransactionDate.Caption = "Date"
        Me.colTransactionDate.FieldName = "InvoiceDate"
        Me.colTransactionDate.Name = "colTransactionDate"
        Me.colTransactionDate.OptionsColumn.AllowEdit = False
        Me.colTransactionDate.Visible = True
        Me.colTransactionDate.VisibleIndex = 1
        Me.colTransactionDate.Width = 70
        '
        'colOutstandingAmount
        '
        Me.colOutstandingAmount.AppearanceCell.Options.UseTextOptions = True
        Me.colOutstandingAmount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOutstandingAmount.AppearanceHeader.Options.UseTextOptions = True
        Me.colOutstandingAmount.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOutstandingAmount.Caption = "Outstanding Balance"
        Me.colOutstandingAmount.DisplayFormat.FormatString = "c"
        Me.colOutstandingAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colOutstandingAmount.FieldName = "OutstandingBalance"
        Me.colOutstandingAmount.Name = "colOutstandingAmount"
        Me.colOutstandingAmount.OptionsColumn.AllowEdit = False
        Me.colOutstandingAmount.SummaryItem.DisplayFormat = "{0:c}"
        Me.colOutstandingAmount.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colOutstandingAmount.Visible = True
        Me.colOutstandingAmount.VisibleIndex = 3
        Me.colOutstandingAmount.Width = 139
        '
        'colInvoiceTotal
        '
        Me.colInvoiceTotal.AppearanceCell.Options.UseTextOptions = True
        Me.colInvoiceTotal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceTotal.AppearanceHeader.Options.UseTextOptions = True
        Me.colInvoiceTotal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceTotal.Caption = "Invoice Total"
        Me.colInvoiceTotal.DisplayFormat.FormatString = "c"
        Me.colInvoiceTotal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colInvoiceTotal.FieldName = "InvoiceAmount"
        Me.colInvoiceTotal.Name = "colInvoiceTotal"
        Me.colInvoiceTotal.Visible = True
        Me.colInvoiceTotal.VisibleIndex = 2
        '
        'colSelected
        '
        Me.colSelected.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelected.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelected.Caption = "Select"
        Me.colSelected.ColumnEdit = Me.SelectCheckEdit
        Me.colSelected.FieldName = "Selected"
        Me.colSelected.Name = "colSelected"
        Me.colSelected.Visible = True
        Me.colSelected.VisibleIndex = 4
        '
        'SelectCheckEdit
        '
        Me.SelectCheckEdit.AutoHeight = False
        Me.SelectCheckEdit.Name = "SelectCheckEdit"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(583, 222)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Select an Invoice and click OK..."
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(581, 220)
        Me.LayoutControlGroup2.Text = "Select an Invoice and click OK..."
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grdOutstandingInvoices
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(575, 163)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnOK
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 163)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(376, 33)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnCancel
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(376, 163)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(199, 33)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'PaymentInvoiceSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(583, 222)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "PaymentInvoiceSelector"
        Me.Text = "Invoice Selector"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grdOutstandingInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvOutstandingInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdOutstandingInvoices As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvOutstandingInvoices As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colGLGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTransactionDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOutstandingAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SelectCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colInvoiceTotal As DevExpress.XtraGrid.Columns.GridColumn
End Class
