<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SnippetsView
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
        Me.SnippetsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SnippetsDataSet = New vellaLix.MPBF.SnippetsDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSnippetGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSnippetsDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SnippetDescriptionTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colSnippetsText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SnippetTextMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnippetsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnippetsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnippetDescriptionTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnippetTextMemoExEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.SnippetsBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.SnippetDescriptionTextEdit, Me.SnippetTextMemoExEdit})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(585, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'SnippetsBindingSource
        '
        Me.SnippetsBindingSource.DataMember = "Snippets"
        Me.SnippetsBindingSource.DataSource = Me.SnippetsDataSet
        '
        'SnippetsDataSet
        '
        Me.SnippetsDataSet.DataSetName = "SnippetsDataSet"
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridView1.ColumnPanelRowHeight = 50
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSnippetGUID, Me.colSnippetsDescription, Me.colSnippetsText})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colSnippetGUID
        '
        Me.colSnippetGUID.Caption = "Snippet GUID"
        Me.colSnippetGUID.FieldName = "SnippetGUID"
        Me.colSnippetGUID.Name = "colSnippetGUID"
        '
        'colSnippetsDescription
        '
        Me.colSnippetsDescription.Caption = "Snippet Description"
        Me.colSnippetsDescription.ColumnEdit = Me.SnippetDescriptionTextEdit
        Me.colSnippetsDescription.FieldName = "SnippetDescription"
        Me.colSnippetsDescription.Name = "colSnippetsDescription"
        Me.colSnippetsDescription.Visible = True
        Me.colSnippetsDescription.VisibleIndex = 0
        Me.colSnippetsDescription.Width = 174
        '
        'SnippetDescriptionTextEdit
        '
        Me.SnippetDescriptionTextEdit.AutoHeight = False
        Me.SnippetDescriptionTextEdit.MaxLength = 100
        Me.SnippetDescriptionTextEdit.Name = "SnippetDescriptionTextEdit"
        '
        'colSnippetsText
        '
        Me.colSnippetsText.Caption = "Snippet Text"
        Me.colSnippetsText.ColumnEdit = Me.SnippetTextMemoExEdit
        Me.colSnippetsText.FieldName = "SnippetText"
        Me.colSnippetsText.Name = "colSnippetsText"
        Me.colSnippetsText.Visible = True
        Me.colSnippetsText.VisibleIndex = 1
        Me.colSnippetsText.Width = 390
        '
        'SnippetTextMemoExEdit
        '
        Me.SnippetTextMemoExEdit.AutoHeight = False
        Me.SnippetTextMemoExEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SnippetTextMemoExEdit.Name = "SnippetTextMemoExEdit"
        Me.SnippetTextMemoExEdit.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SnippetTextMemoExEdit.ShowIcon = False
        '
        'SnippetsView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "SnippetsView"
        Me.Size = New System.Drawing.Size(585, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnippetsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnippetsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnippetDescriptionTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnippetTextMemoExEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SnippetsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SnippetsDataSet As vellaLix.MPBF.SnippetsDataSet
    Friend WithEvents colSnippetGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSnippetsText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSnippetsDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SnippetDescriptionTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents SnippetTextMemoExEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit

End Class
