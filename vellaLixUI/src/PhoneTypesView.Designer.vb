<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhoneTypesView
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
        Me.PhoneTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PhoneTypeDataSet1 = New vellaLix.MPBF.PhoneTypeDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPhoneTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhoneType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsMobilePhoneType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneTypeDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.PhoneTypeBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'PhoneTypeBindingSource
        '
        Me.PhoneTypeBindingSource.DataMember = "PhoneType"
        Me.PhoneTypeBindingSource.DataSource = Me.PhoneTypeDataSet1
        '
        'PhoneTypeDataSet1
        '
        Me.PhoneTypeDataSet1.DataSetName = "PhoneTypeDataSet"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPhoneTypeID, Me.colPhoneType, Me.colIsMobilePhoneType})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colPhoneTypeID
        '
        Me.colPhoneTypeID.Caption = "PhoneTypeID"
        Me.colPhoneTypeID.FieldName = "PhoneTypeGUID"
        Me.colPhoneTypeID.Name = "colPhoneTypeID"
        '
        'colPhoneType
        '
        Me.colPhoneType.Caption = "Phone Type"
        Me.colPhoneType.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colPhoneType.FieldName = "PhoneType"
        Me.colPhoneType.Name = "colPhoneType"
        Me.colPhoneType.Visible = True
        Me.colPhoneType.VisibleIndex = 0
        '
        'colIsMobilePhoneType
        '
        Me.colIsMobilePhoneType.Caption = "Phone Type is a Mobile Phone Type"
        Me.colIsMobilePhoneType.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.colIsMobilePhoneType.FieldName = "IsMobilePhoneType"
        Me.colIsMobilePhoneType.Name = "colIsMobilePhoneType"
        Me.colIsMobilePhoneType.Visible = True
        Me.colIsMobilePhoneType.VisibleIndex = 1
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 50
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.MaxLength = 50
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'PhoneTypesView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "PhoneTypesView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneTypeDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PhoneTypeBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents PhoneTypeDataSet1 As MPBF.PhoneTypeDataSet
    Friend WithEvents colPhoneTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsMobilePhoneType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
