<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReferralReasonView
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
        Me.ReferralReasonDataSet = New vellaLix.MPBF.ReferralReasonDataSet()
        Me.ReferralReasonBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReferralReasonID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferralReasonAbbreviation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferralReason = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.ReferralReasonDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralReasonBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReferralReasonDataSet
        '
        Me.ReferralReasonDataSet.DataSetName = "ReferralReasonDataSet"
        '
        'ReferralReasonBindingSource
        '
        Me.ReferralReasonBindingSource.DataMember = "ReferralReason"
        Me.ReferralReasonBindingSource.DataSource = Me.ReferralReasonDataSet
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.ReferralReasonBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(444, 387)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReferralReasonID, Me.colReferralReasonAbbreviation, Me.colReferralReason})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colReferralReason, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colReferralReasonID
        '
        Me.colReferralReasonID.Caption = "ReferralReasonID"
        Me.colReferralReasonID.FieldName = "ReferralReasonGUID"
        Me.colReferralReasonID.Name = "colReferralReasonID"
        '
        'colReferralReasonAbbreviation
        '
        Me.colReferralReasonAbbreviation.Caption = "ReferralReasonAbbreviation"
        Me.colReferralReasonAbbreviation.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colReferralReasonAbbreviation.FieldName = "ReferralReasonAbbreviation"
        Me.colReferralReasonAbbreviation.Name = "colReferralReasonAbbreviation"
        '
        'colReferralReason
        '
        Me.colReferralReason.Caption = "Referral Reason"
        Me.colReferralReason.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.colReferralReason.FieldName = "ReferralReason"
        Me.colReferralReason.Name = "colReferralReason"
        Me.colReferralReason.Visible = True
        Me.colReferralReason.VisibleIndex = 0
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'ReferralReasonView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "ReferralReasonView"
        Me.Size = New System.Drawing.Size(444, 387)
        CType(Me.ReferralReasonDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralReasonBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ReferralReasonDataSet As vellaLix.MPBF.ReferralReasonDataSet
    Friend WithEvents ReferralReasonBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReferralReasonID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferralReasonAbbreviation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferralReason As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
