<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BenefitTypesView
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
        Me.BenefitTypesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BenefitTypeDataSet1 = New vellaLix.MPBF.BenefitTypeDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colBenefitTypeGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBenefitType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenefitTypesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenefitTypeDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataMember = Nothing
        Me.MaintenanceGridControl.DataSource = Me.BenefitTypesBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'BenefitTypesBindingSource
        '
        Me.BenefitTypesBindingSource.DataMember = "BenefitType"
        Me.BenefitTypesBindingSource.DataSource = Me.BenefitTypeDataSet1
        '
        'BenefitTypeDataSet1
        '
        Me.BenefitTypeDataSet1.DataSetName = "BenefitTypeDataSet"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colBenefitTypeGUID, Me.colBenefitType})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colBenefitTypeGUID
        '
        Me.colBenefitTypeGUID.Caption = "Benefit Type GUID"
        Me.colBenefitTypeGUID.FieldName = "BenefitTypeGUID"
        Me.colBenefitTypeGUID.Name = "colBenefitTypeGUID"
        '
        'colBenefitType
        '
        Me.colBenefitType.Caption = "Benefit Type"
        Me.colBenefitType.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colBenefitType.FieldName = "BenefitType"
        Me.colBenefitType.Name = "colBenefitType"
        Me.colBenefitType.Visible = True
        Me.colBenefitType.VisibleIndex = 0
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 100
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'BenefitTypesView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "BenefitTypesView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenefitTypesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenefitTypeDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BenefitTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BenefitTypeDataSet1 As MPBF.BenefitTypeDataSet
    Friend WithEvents colBenefitTypeGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBenefitType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

End Class
