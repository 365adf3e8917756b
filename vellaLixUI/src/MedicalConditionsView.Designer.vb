<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MedicalConditionsView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl émulé le substituant pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.MedicalConditionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MedicalConditionsDataSet = New vellaLix.MPBF.MedicalConditionsDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colmedicalconditionID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colmedicalcondition = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalConditionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalConditionsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.MedicalConditionsBindingSource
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
        'MedicalConditionsBindingSource
        '
        Me.MedicalConditionsBindingSource.DataMember = "medicalconditions"
        Me.MedicalConditionsBindingSource.DataSource = Me.MedicalConditionsDataSet
        '
        'MedicalConditionsDataSet
        '
        Me.MedicalConditionsDataSet.DataSetName = "medicalconditionsDataSet"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colmedicalconditionID, Me.colmedicalcondition})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colmedicalconditionID
        '
        Me.colmedicalconditionID.Caption = "medicalconditionID"
        Me.colmedicalconditionID.FieldName = "MedicalConditionGUID"
        Me.colmedicalconditionID.Name = "colmedicalconditionID"
        '
        'colmedicalcondition
        '
        Me.colmedicalcondition.Caption = "Medical Condition"
        Me.colmedicalcondition.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colmedicalcondition.FieldName = "MedicalConditionDescription"
        Me.colmedicalcondition.Name = "colmedicalcondition"
        Me.colmedicalcondition.Visible = True
        Me.colmedicalcondition.VisibleIndex = 0
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 50
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'MedicalConditionsView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "MedicalConditionsView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalConditionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalConditionsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MedicalConditionsBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents MedicalConditionsDataSet As vellaLix.MPBF.MedicalConditionsDataSet
    Friend WithEvents colmedicalcondition As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colmedicalconditionID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

End Class
