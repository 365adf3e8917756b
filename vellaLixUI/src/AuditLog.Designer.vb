<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditLog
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.grdAuditLog = New DevExpress.XtraGrid.GridControl()
        Me.AuditLogBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvAuditLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAuditClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colAuditID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAuditUserID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddUserList = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAuditItem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAuditAction = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAuditDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAuditFieldName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAuditOrigValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAuditCurrValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkAllRecords = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLoad = New DevExpress.XtraEditors.SimpleButton()
        Me.dteFrom = New DevExpress.XtraEditors.DateEdit()
        Me.dteTo = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.grdAuditLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuditLogBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAuditLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddUserList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkAllRecords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdAuditLog
        '
        Me.grdAuditLog.DataSource = Me.AuditLogBindingSource
        Me.grdAuditLog.Location = New System.Drawing.Point(12, 76)
        Me.grdAuditLog.MainView = Me.gvAuditLog
        Me.grdAuditLog.Name = "grdAuditLog"
        Me.grdAuditLog.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddUserList, Me.ddClient})
        Me.grdAuditLog.Size = New System.Drawing.Size(760, 476)
        Me.grdAuditLog.TabIndex = 0
        Me.grdAuditLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAuditLog})
        '
        'gvAuditLog
        '
        Me.gvAuditLog.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAuditClientGUID, Me.colAuditID, Me.colAuditUserID, Me.colAuditItem, Me.colAuditAction, Me.colAuditDateTime, Me.colAuditFieldName, Me.colAuditOrigValue, Me.colAuditCurrValue})
        Me.gvAuditLog.GridControl = Me.grdAuditLog
        Me.gvAuditLog.Name = "gvAuditLog"
        Me.gvAuditLog.OptionsBehavior.Editable = False
        '
        'colAuditClientGUID
        '
        Me.colAuditClientGUID.Caption = "AuditClientGUID"
        Me.colAuditClientGUID.ColumnEdit = Me.ddClient
        Me.colAuditClientGUID.FieldName = "AuditClientGUID"
        Me.colAuditClientGUID.Name = "colAuditClientGUID"
        Me.colAuditClientGUID.OptionsColumn.AllowEdit = False
        Me.colAuditClientGUID.Visible = True
        Me.colAuditClientGUID.VisibleIndex = 0
        '
        'ddClient
        '
        Me.ddClient.AutoHeight = False
        Me.ddClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name1"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Name2")})
        Me.ddClient.Name = "ddClient"
        Me.ddClient.ShowFooter = False
        Me.ddClient.ShowHeader = False
        '
        'colAuditID
        '
        Me.colAuditID.Caption = "AuditID"
        Me.colAuditID.FieldName = "AuditID"
        Me.colAuditID.Name = "colAuditID"
        '
        'colAuditUserID
        '
        Me.colAuditUserID.Caption = "User"
        Me.colAuditUserID.ColumnEdit = Me.ddUserList
        Me.colAuditUserID.FieldName = "AuditUserID"
        Me.colAuditUserID.Name = "colAuditUserID"
        Me.colAuditUserID.Visible = True
        Me.colAuditUserID.VisibleIndex = 7
        Me.colAuditUserID.Width = 93
        '
        'ddUserList
        '
        Me.ddUserList.AutoHeight = False
        Me.ddUserList.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddUserList.Name = "ddUserList"
        Me.ddUserList.NullText = "<Not available>"
        Me.ddUserList.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'colAuditItem
        '
        Me.colAuditItem.Caption = "Item"
        Me.colAuditItem.FieldName = "AuditItem"
        Me.colAuditItem.Name = "colAuditItem"
        Me.colAuditItem.Visible = True
        Me.colAuditItem.VisibleIndex = 1
        Me.colAuditItem.Width = 105
        '
        'colAuditAction
        '
        Me.colAuditAction.Caption = "Action"
        Me.colAuditAction.FieldName = "AuditAction"
        Me.colAuditAction.Name = "colAuditAction"
        Me.colAuditAction.Visible = True
        Me.colAuditAction.VisibleIndex = 2
        Me.colAuditAction.Width = 105
        '
        'colAuditDateTime
        '
        Me.colAuditDateTime.Caption = "Date/Time"
        Me.colAuditDateTime.DisplayFormat.FormatString = "yyyy-MM-dd HH:mm:ss"
        Me.colAuditDateTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colAuditDateTime.FieldName = "AuditDateTime"
        Me.colAuditDateTime.Name = "colAuditDateTime"
        Me.colAuditDateTime.Visible = True
        Me.colAuditDateTime.VisibleIndex = 3
        Me.colAuditDateTime.Width = 172
        '
        'colAuditFieldName
        '
        Me.colAuditFieldName.Caption = "Field"
        Me.colAuditFieldName.FieldName = "AuditFieldName"
        Me.colAuditFieldName.Name = "colAuditFieldName"
        Me.colAuditFieldName.Visible = True
        Me.colAuditFieldName.VisibleIndex = 4
        Me.colAuditFieldName.Width = 88
        '
        'colAuditOrigValue
        '
        Me.colAuditOrigValue.Caption = "Original Value"
        Me.colAuditOrigValue.FieldName = "AuditOrigValue"
        Me.colAuditOrigValue.Name = "colAuditOrigValue"
        Me.colAuditOrigValue.Visible = True
        Me.colAuditOrigValue.VisibleIndex = 5
        Me.colAuditOrigValue.Width = 88
        '
        'colAuditCurrValue
        '
        Me.colAuditCurrValue.Caption = "New Value"
        Me.colAuditCurrValue.FieldName = "AuditCurrValue"
        Me.colAuditCurrValue.Name = "colAuditCurrValue"
        Me.colAuditCurrValue.Visible = True
        Me.colAuditCurrValue.VisibleIndex = 6
        Me.colAuditCurrValue.Width = 88
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkAllRecords)
        Me.LayoutControl1.Controls.Add(Me.PictureEdit1)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Controls.Add(Me.btnLoad)
        Me.LayoutControl1.Controls.Add(Me.dteFrom)
        Me.LayoutControl1.Controls.Add(Me.dteTo)
        Me.LayoutControl1.Controls.Add(Me.grdAuditLog)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignMode.AlignInGroupsRecursive
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(784, 564)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkAllRecords
        '
        Me.chkAllRecords.Location = New System.Drawing.Point(474, 45)
        Me.chkAllRecords.Name = "chkAllRecords"
        Me.chkAllRecords.Properties.Caption = "All Records"
        Me.chkAllRecords.Size = New System.Drawing.Size(95, 19)
        Me.chkAllRecords.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Administrator Only: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Show all Audit Log Records for the selected period"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Checking this box and clicking GO will retrieve all Audit records for the period " & _
            "selected." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If unchecked (default), only " & _
            "the Audit records for the selected Client will be shown."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkAllRecords.SuperTip = SuperToolTip1
        Me.chkAllRecords.TabIndex = 13
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = My.Resources.Resources.accounting_48
        Me.PictureEdit1.Location = New System.Drawing.Point(12, 12)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Size = New System.Drawing.Size(60, 60)
        Me.PictureEdit1.StyleController = Me.LayoutControl1
        Me.PictureEdit1.TabIndex = 12
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.close_16
        Me.btnClose.Location = New System.Drawing.Point(676, 45)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 22)
        Me.btnClose.StyleController = Me.LayoutControl1
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        '
        'btnLoad
        '
        Me.btnLoad.Image = My.Resources.Resources.next_16
        Me.btnLoad.Location = New System.Drawing.Point(276, 45)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(194, 22)
        Me.btnLoad.StyleController = Me.LayoutControl1
        Me.btnLoad.TabIndex = 10
        Me.btnLoad.Text = "Go"
        '
        'dteFrom
        '
        Me.dteFrom.EditValue = Nothing
        Me.dteFrom.Location = New System.Drawing.Point(129, 12)
        Me.dteFrom.Name = "dteFrom"
        Me.dteFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteFrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteFrom.Size = New System.Drawing.Size(143, 20)
        Me.dteFrom.StyleController = Me.LayoutControl1
        Me.dteFrom.TabIndex = 9
        '
        'dteTo
        '
        Me.dteTo.EditValue = Nothing
        Me.dteTo.Location = New System.Drawing.Point(129, 45)
        Me.dteTo.Name = "dteTo"
        Me.dteTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteTo.Size = New System.Drawing.Size(143, 20)
        Me.dteTo.StyleController = Me.LayoutControl1
        Me.dteTo.TabIndex = 8
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.LayoutControlItem4, Me.SimpleLabelItem1, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(784, 564)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grdAuditLog
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 64)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(764, 480)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dteFrom
        Me.LayoutControlItem2.CustomizationFormText = "From..."
        Me.LayoutControlItem2.Location = New System.Drawing.Point(64, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(200, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(200, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(200, 33)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "From..."
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.dteTo
        Me.LayoutControlItem3.CustomizationFormText = "To..."
        Me.LayoutControlItem3.Location = New System.Drawing.Point(64, 33)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(200, 0)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(200, 31)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(200, 31)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "To..."
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(50, 20)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(561, 33)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(103, 31)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnLoad
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(264, 33)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(198, 31)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.CustomizationFormText = "Select the ""From"" and ""To"" and click ""Go"" to see all database changes made that r" & _
            "elate to this Client"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(264, 0)
        Me.SimpleLabelItem1.MinSize = New System.Drawing.Size(60, 30)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(500, 33)
        Me.SimpleLabelItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.SimpleLabelItem1.Text = "Select the ""From"" and ""To"" and click ""Go"" to see all database changes made that r" & _
            "elate to this Client"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnClose
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(664, 33)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(100, 31)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.PictureEdit1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(64, 64)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkAllRecords
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(462, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(99, 31)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'AuditLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 564)
        Me.Controls.Add(Me.LayoutControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AuditLog"
        CType(Me.grdAuditLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuditLogBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAuditLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddUserList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkAllRecords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdAuditLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAuditLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dteFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnLoad As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents AuditLogBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colAuditID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditAction As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditFieldName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditOrigValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditCurrValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAuditUserID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddUserList As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkAllRecords As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddClient As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
End Class
