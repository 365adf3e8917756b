<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CancellationReasonView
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
        Me.CancellationReasonBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CancellationReasonDataSet1 = New vellaLix.MPBF.CancellationReasonDataSet
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCancellationReasonGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCancellationReason = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CancellationReasonBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CancellationReasonDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.CancellationReasonBindingSource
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
        'CancellationReasonBindingSource
        '
        Me.CancellationReasonBindingSource.DataMember = "CancellationReason"
        Me.CancellationReasonBindingSource.DataSource = Me.CancellationReasonDataSet1
        '
        'CancellationReasonDataSet1
        '
        Me.CancellationReasonDataSet1.DataSetName = "CancellationReasonDataSet"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCancellationReasonGUID, Me.colCancellationReason})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colCancellationReasonGUID
        '
        Me.colCancellationReasonGUID.Caption = "CancellationReasonGUID"
        Me.colCancellationReasonGUID.FieldName = "CancellationReasonGUID"
        Me.colCancellationReasonGUID.Name = "colCancellationReasonGUID"
        '
        'colCancellationReason
        '
        Me.colCancellationReason.Caption = "Cancellation Reason"
        Me.colCancellationReason.FieldName = "CancellationReason"
        Me.colCancellationReason.Name = "colCancellationReason"
        Me.colCancellationReason.Visible = True
        Me.colCancellationReason.VisibleIndex = 0
        '
        'CancellationReasonView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "CancellationReasonView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CancellationReasonBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CancellationReasonDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents CancellationReasonDataSet1 As vellaLix.MPBF.CancellationReasonDataSet
    Friend WithEvents CancellationReasonBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colCancellationReasonGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCancellationReason As DevExpress.XtraGrid.Columns.GridColumn

End Class
