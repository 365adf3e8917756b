<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FoodCategorysView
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
        Me.components = New System.ComponentModel.Container
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl
        Me.FoodCategoryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FoodCategorysDataSet = New vellaLix.MPBF.FoodCategoryDataSet
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colFoodCategoryID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFoodGroupID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFoodCategory = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddFoodGroups = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.FoodGroupsDataSet = New vellaLix.MPBF.FoodGroupsDataSet
        Me.FoodGroupsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodCategoryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodCategorysDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddFoodGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodGroupsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodGroupsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.FoodCategoryBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.EmbeddedNavigator.Name = ""
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddFoodGroups})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'FoodCategoryBindingSource
        '
        Me.FoodCategoryBindingSource.DataMember = "FoodCategory"
        Me.FoodCategoryBindingSource.DataSource = Me.FoodCategorysDataSet
        '
        'FoodCategorysDataSet
        '
        Me.FoodCategorysDataSet.DataSetName = "FoodCategorysDataSet"
        Me.FoodCategorysDataSet.Namespace = "http://www.tempuri.org/FoodCategorys"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFoodCategoryID, Me.colFoodGroupID, Me.colFoodCategory})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colFoodCategoryID
        '
        Me.colFoodCategoryID.Caption = "FoodCategoryID"
        Me.colFoodCategoryID.FieldName = "FoodCategoryID"
        Me.colFoodCategoryID.Name = "colFoodCategoryID"
        '
        'colFoodGroupID
        '
        Me.colFoodGroupID.Caption = "Food Group"
        Me.colFoodGroupID.ColumnEdit = Me.ddFoodGroups
        Me.colFoodGroupID.FieldName = "FoodGroupID"
        Me.colFoodGroupID.Name = "colFoodGroupID"
        Me.colFoodGroupID.Visible = True
        Me.colFoodGroupID.VisibleIndex = 0
        '
        'colFoodCategory
        '
        Me.colFoodCategory.Caption = "Food Category"
        Me.colFoodCategory.FieldName = "FoodCategory"
        Me.colFoodCategory.Name = "colFoodCategory"
        Me.colFoodCategory.Visible = True
        Me.colFoodCategory.VisibleIndex = 1
        '
        'ddFoodGroups
        '
        Me.ddFoodGroups.AutoHeight = False
        Me.ddFoodGroups.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddFoodGroups.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoodGroupID", "FoodGroupID", 83, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoodGroup", "FoodGroup", 59, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddFoodGroups.DataSource = Me.FoodGroupsBindingSource
        Me.ddFoodGroups.DisplayMember = "FoodGroup"
        Me.ddFoodGroups.Name = "ddFoodGroups"
        Me.ddFoodGroups.NullText = ""
        Me.ddFoodGroups.ShowHeader = False
        Me.ddFoodGroups.ValueMember = "FoodGroupID"
        '
        'FoodGroupsDataSet
        '
        Me.FoodGroupsDataSet.DataSetName = "FoodGroupsDataSet"
        Me.FoodGroupsDataSet.Namespace = "http://www.tempuri.org/FoodGroups"
        '
        'FoodGroupsBindingSource
        '
        Me.FoodGroupsBindingSource.DataMember = "FoodGroups"
        Me.FoodGroupsBindingSource.DataSource = Me.FoodGroupsDataSet
        '
        'FoodCategorysView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "FoodCategorysView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodCategoryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodCategorysDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddFoodGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodGroupsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodGroupsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FoodCategoryBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents FoodCategorysDataSet As vellaLix.MPBF.FoodCategoryDataSet
    Friend WithEvents colFoodCategoryID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFoodGroupID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFoodCategory As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddFoodGroups As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents FoodGroupsBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents FoodGroupsDataSet As vellaLix.MPBF.FoodGroupsDataSet

End Class
