<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FoodGroupsView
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
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FoodGroupsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FoodGroupsDataSet = New vellaLix.MPBF.FoodGroupsDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFoodGroupID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFoodGroup = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodGroupsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodGroupsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.FoodGroupsBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.EmbeddedNavigator.Name = ""
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'FoodGroupsBindingSource
        '
        Me.FoodGroupsBindingSource.DataMember = "FoodGroups"
        Me.FoodGroupsBindingSource.DataSource = Me.FoodGroupsDataSet
        '
        'FoodGroupsDataSet
        '
        Me.FoodGroupsDataSet.DataSetName = "FoodGroupsDataSet"
        Me.FoodGroupsDataSet.Namespace = "http://www.tempuri.org/FoodGroups"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFoodGroupID, Me.colFoodGroup})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colFoodGroupID
        '
        Me.colFoodGroupID.Caption = "FoodGroupID"
        Me.colFoodGroupID.FieldName = "FoodGroupID"
        Me.colFoodGroupID.Name = "colFoodGroupID"
        '
        'colFoodGroup
        '
        Me.colFoodGroup.Caption = "Food Group"
        Me.colFoodGroup.FieldName = "FoodGroup"
        Me.colFoodGroup.Name = "colFoodGroup"
        Me.colFoodGroup.Visible = True
        Me.colFoodGroup.VisibleIndex = 0
        '
        'FoodGroupsView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "FoodGroupsView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodGroupsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodGroupsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FoodGroupsBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents FoodGroupsDataSet As MPBF.FoodGroupsDataSet
    Friend WithEvents colFoodGroupID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFoodGroup As DevExpress.XtraGrid.Columns.GridColumn

End Class
