<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportsView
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
        Me.XpCollection1 = New DevExpress.Xpo.XPCollection(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReportName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ReportDescription = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colReportDescription = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReportQueryString = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ReportMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.ReportName = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportMemoExEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.XpCollection1
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ReportDescription, Me.ReportMemoExEdit, Me.ReportName})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(585, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'XpCollection1
        '
        Me.XpCollection1.ObjectType = GetType(vellaLix.Data.ReportDefinition)
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridView1.ColumnPanelRowHeight = 50
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID, Me.colReportName, Me.colReportDescription, Me.colReportQueryString})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colID
        '
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.OptionsColumn.ReadOnly = True
        '
        'colReportName
        '
        Me.colReportName.Caption = "Report Name"
        Me.colReportName.ColumnEdit = Me.ReportName
        Me.colReportName.FieldName = "ReportName"
        Me.colReportName.Name = "colReportName"
        Me.colReportName.Visible = True
        Me.colReportName.VisibleIndex = 0
        Me.colReportName.Width = 126
        '
        'ReportDescription
        '
        Me.ReportDescription.AutoHeight = False
        Me.ReportDescription.MaxLength = 300
        Me.ReportDescription.Name = "ReportDescription"
        '
        'colReportDescription
        '
        Me.colReportDescription.Caption = "Description"
        Me.colReportDescription.ColumnEdit = Me.ReportDescription
        Me.colReportDescription.FieldName = "ReportDescription"
        Me.colReportDescription.Name = "colReportDescription"
        Me.colReportDescription.Visible = True
        Me.colReportDescription.VisibleIndex = 1
        Me.colReportDescription.Width = 219
        '
        'colReportQueryString
        '
        Me.colReportQueryString.Caption = "Report Query"
        Me.colReportQueryString.ColumnEdit = Me.ReportMemoExEdit
        Me.colReportQueryString.FieldName = "ReportQueryString"
        Me.colReportQueryString.Name = "colReportQueryString"
        Me.colReportQueryString.Visible = True
        Me.colReportQueryString.VisibleIndex = 2
        Me.colReportQueryString.Width = 219
        '
        'ReportMemoExEdit
        '
        Me.ReportMemoExEdit.AutoHeight = False
        Me.ReportMemoExEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.ReportMemoExEdit.Name = "ReportMemoExEdit"
        Me.ReportMemoExEdit.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportMemoExEdit.ShowIcon = False
        '
        'ReportName
        '
        Me.ReportName.AutoHeight = False
        Me.ReportName.MaxLength = 60
        Me.ReportName.Name = "ReportName"
        '
        'ReportsView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "ReportsView"
        Me.Size = New System.Drawing.Size(585, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XpCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportMemoExEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ReportDescription As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ReportMemoExEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents XpCollection1 As DevExpress.Xpo.XPCollection
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReportName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReportDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReportQueryString As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReportName As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
