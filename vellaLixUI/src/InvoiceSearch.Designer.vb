<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceSearch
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
        Me.components = New System.ComponentModel.Container()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.colGLTransactionTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddTransactionType = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grdTransactions = New DevExpress.XtraGrid.GridControl()
        Me.gvTransactions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientFirstLastName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientLastFirstName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGLID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGLTransactionDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGoTo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddGoto = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.txtGLID = New DevExpress.XtraEditors.TextEdit()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ddGLIDLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.AppointmentsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DpClientAppointmentsDataSet = New vellaLix.MPBF.dpClientAppointmentsDataSet()
        Me.ClientBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DpClientListDataSet = New vellaLix.MPBF.dpClientListDataSet()
        CType(Me.ddTransactionType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grdTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddGoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGLID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddGLIDLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpClientAppointmentsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpClientListDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colGLTransactionTypeID
        '
        Me.colGLTransactionTypeID.AppearanceCell.Options.UseTextOptions = True
        Me.colGLTransactionTypeID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGLTransactionTypeID.AppearanceHeader.Options.UseTextOptions = True
        Me.colGLTransactionTypeID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGLTransactionTypeID.Caption = "Type"
        Me.colGLTransactionTypeID.ColumnEdit = Me.ddTransactionType
        Me.colGLTransactionTypeID.FieldName = "GLTransactionTypeID"
        Me.colGLTransactionTypeID.Name = "colGLTransactionTypeID"
        Me.colGLTransactionTypeID.OptionsColumn.AllowEdit = False
        Me.colGLTransactionTypeID.Visible = True
        Me.colGLTransactionTypeID.VisibleIndex = 3
        Me.colGLTransactionTypeID.Width = 63
        '
        'ddTransactionType
        '
        Me.ddTransactionType.AutoHeight = False
        Me.ddTransactionType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddTransactionType.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description")})
        Me.ddTransactionType.Name = "ddTransactionType"
        Me.ddTransactionType.ShowHeader = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.grdTransactions)
        Me.LayoutControl1.Controls.Add(Me.txtGLID)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(502, 237)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grdTransactions
        '
        Me.grdTransactions.Location = New System.Drawing.Point(7, 43)
        Me.grdTransactions.MainView = Me.gvTransactions
        Me.grdTransactions.Name = "grdTransactions"
        Me.grdTransactions.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddGoto, Me.ddTransactionType})
        Me.grdTransactions.Size = New System.Drawing.Size(489, 153)
        Me.grdTransactions.TabIndex = 14
        Me.grdTransactions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTransactions})
        '
        'gvTransactions
        '
        Me.gvTransactions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colGLGUID, Me.colClientGUID, Me.colClientFirstLastName, Me.colClientLastFirstName, Me.colGLID, Me.colGLTransactionDateTime, Me.colGLTransactionTypeID, Me.colGoTo})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colGLTransactionTypeID
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = 1
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.colGLTransactionTypeID
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition2.Value1 = 2
        Me.gvTransactions.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.gvTransactions.GridControl = Me.grdTransactions
        Me.gvTransactions.Name = "gvTransactions"
        Me.gvTransactions.OptionsCustomization.AllowGroup = False
        Me.gvTransactions.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvTransactions.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvTransactions.OptionsView.ShowGroupPanel = False
        '
        'colGLGUID
        '
        Me.colGLGUID.Caption = "GLGUID"
        Me.colGLGUID.FieldName = "GLGUID"
        Me.colGLGUID.Name = "colGLGUID"
        Me.colGLGUID.OptionsColumn.AllowEdit = False
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "ClientGUID"
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.OptionsColumn.AllowEdit = False
        '
        'colClientFirstLastName
        '
        Me.colClientFirstLastName.Caption = "Client Name"
        Me.colClientFirstLastName.FieldName = "ClientFirstLastName"
        Me.colClientFirstLastName.Name = "colClientFirstLastName"
        Me.colClientFirstLastName.OptionsColumn.AllowEdit = False
        Me.colClientFirstLastName.Visible = True
        Me.colClientFirstLastName.VisibleIndex = 1
        Me.colClientFirstLastName.Width = 199
        '
        'colClientLastFirstName
        '
        Me.colClientLastFirstName.Caption = "Client Name"
        Me.colClientLastFirstName.FieldName = "ClientLastFirstName"
        Me.colClientLastFirstName.Name = "colClientLastFirstName"
        Me.colClientLastFirstName.OptionsColumn.AllowEdit = False
        '
        'colGLID
        '
        Me.colGLID.AppearanceCell.Options.UseTextOptions = True
        Me.colGLID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGLID.AppearanceHeader.Options.UseTextOptions = True
        Me.colGLID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGLID.Caption = "ID"
        Me.colGLID.FieldName = "GLID"
        Me.colGLID.Name = "colGLID"
        Me.colGLID.OptionsColumn.AllowEdit = False
        Me.colGLID.Visible = True
        Me.colGLID.VisibleIndex = 0
        Me.colGLID.Width = 51
        '
        'colGLTransactionDateTime
        '
        Me.colGLTransactionDateTime.Caption = "Date"
        Me.colGLTransactionDateTime.FieldName = "GLTransactionDateTime"
        Me.colGLTransactionDateTime.Name = "colGLTransactionDateTime"
        Me.colGLTransactionDateTime.OptionsColumn.AllowEdit = False
        Me.colGLTransactionDateTime.Visible = True
        Me.colGLTransactionDateTime.VisibleIndex = 2
        Me.colGLTransactionDateTime.Width = 83
        '
        'colGoTo
        '
        Me.colGoTo.Caption = "Go to..."
        Me.colGoTo.ColumnEdit = Me.ddGoto
        Me.colGoTo.Name = "colGoTo"
        Me.colGoTo.Visible = True
        Me.colGoTo.VisibleIndex = 4
        Me.colGoTo.Width = 72
        '
        'ddGoto
        '
        Me.ddGoto.AutoHeight = False
        Me.ddGoto.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddGoto.Name = "ddGoto"
        Me.ddGoto.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'txtGLID
        '
        Me.txtGLID.Location = New System.Drawing.Point(31, 7)
        Me.txtGLID.Name = "txtGLID"
        Me.txtGLID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGLID.Properties.Appearance.Options.UseFont = True
        Me.txtGLID.Properties.Appearance.Options.UseTextOptions = True
        Me.txtGLID.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtGLID.Size = New System.Drawing.Size(71, 25)
        Me.txtGLID.StyleController = Me.LayoutControl1
        Me.txtGLID.TabIndex = 11
        '
        'btnClose
        '
        Me.btnClose.Image = Global.vellaLix.UI.My.Resources.Resources.close_16
        Me.btnClose.Location = New System.Drawing.Point(348, 207)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(148, 24)
        Me.btnClose.StyleController = Me.LayoutControl1
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem5, Me.ddGLIDLayoutControlItem, Me.LayoutControlItem4, Me.EmptySpaceItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(502, 237)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 200)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(341, 35)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnClose
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(341, 200)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(159, 35)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'ddGLIDLayoutControlItem
        '
        Me.ddGLIDLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddGLIDLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ddGLIDLayoutControlItem.Control = Me.txtGLID
        Me.ddGLIDLayoutControlItem.CustomizationFormText = "ID:"
        Me.ddGLIDLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ddGLIDLayoutControlItem.Name = "ddGLIDLayoutControlItem"
        Me.ddGLIDLayoutControlItem.Size = New System.Drawing.Size(106, 36)
        Me.ddGLIDLayoutControlItem.Text = "ID:"
        Me.ddGLIDLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.ddGLIDLayoutControlItem.TextSize = New System.Drawing.Size(19, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grdTransactions
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 36)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(500, 164)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(106, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(394, 36)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'AppointmentsBindingSource
        '
        Me.AppointmentsBindingSource.DataMember = "Appointments"
        Me.AppointmentsBindingSource.DataSource = Me.DpClientAppointmentsDataSet
        '
        'DpClientAppointmentsDataSet
        '
        Me.DpClientAppointmentsDataSet.DataSetName = "dpClientAppointmentsDataSet"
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
        'InvoiceSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 237)
        Me.Controls.Add(Me.LayoutControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvoiceSearch"
        Me.Text = "Invoice/Payment Search"
        CType(Me.ddTransactionType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grdTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddGoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGLID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddGLIDLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpClientAppointmentsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpClientListDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AppointmentsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DpClientAppointmentsDataSet As MPBF.dpClientAppointmentsDataSet
    Friend WithEvents ClientBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DpClientListDataSet As MPBF.dpClientListDataSet
    Friend WithEvents txtGLID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddGLIDLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grdTransactions As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTransactions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colGLGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientFirstLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colClientLastFirstName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLTransactionDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLTransactionTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGoTo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddGoto As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ddTransactionType As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
End Class
