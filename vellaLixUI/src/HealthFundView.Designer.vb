<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HealthFundView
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
        Me.HealthFundBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.HealthFundDataSet = New vellaLix.MPBF.HealthFundDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colHealthFundGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHealthFund = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBankID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBankName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HealthFundBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HealthFundDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.HealthFundBindingSource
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
        'HealthFundBindingSource
        '
        Me.HealthFundBindingSource.DataMember = "HealthFund"
        Me.HealthFundBindingSource.DataSource = Me.HealthFundDataSet
        '
        'HealthFundDataSet
        '
        Me.HealthFundDataSet.DataSetName = "HealthFundDataSet"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHealthFundGUID, Me.colHealthFund})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colHealthFundGUID
        '
        Me.colHealthFundGUID.Caption = "HealthFundGUID"
        Me.colHealthFundGUID.FieldName = "HealthFundGUID"
        Me.colHealthFundGUID.Name = "colHealthFundGUID"
        '
        'colHealthFund
        '
        Me.colHealthFund.Caption = "Health Fund"
        Me.colHealthFund.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colHealthFund.FieldName = "HealthFund"
        Me.colHealthFund.Name = "colHealthFund"
        Me.colHealthFund.Visible = True
        Me.colHealthFund.VisibleIndex = 0
        '
        'colBankID
        '
        Me.colBankID.Caption = "BankID"
        Me.colBankID.FieldName = "BankID"
        Me.colBankID.Name = "colBankID"
        '
        'colBankName
        '
        Me.colBankName.Caption = "Bank Name"
        Me.colBankName.FieldName = "BankName"
        Me.colBankName.Name = "colBankName"
        Me.colBankName.Visible = True
        Me.colBankName.VisibleIndex = 0
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 50
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'HealthFundView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "HealthFundView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HealthFundBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HealthFundDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colBankID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBankName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HealthFundBindingSource As BindingSource
    Private WithEvents HealthFundDataSet As MPBF.HealthFundDataSet
    Friend WithEvents colHealthFundGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHealthFund As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

End Class
