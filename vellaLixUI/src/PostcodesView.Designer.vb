<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostcodesView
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
        Me.PostcodeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PostcodesDataSet = New vellaLix.MPBF.PostcodeDataSet
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colPostcodeID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSuburb = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colStateID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ddStates = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colPostcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemMRUEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PostcodeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PostcodesDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddStates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.PostcodeBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Edit.Hint = "Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.EndEdit.Hint = "End Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.First.Hint = "First"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Last.Hint = "Last"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Next.Hint = "Next"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.NextPage.Hint = "Next Page"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Prev.Hint = "Previous"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.PrevPage.Hint = "Previous Page"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Remove.Hint = "Remove"
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMRUEdit1, Me.ddStates, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'PostcodeBindingSource
        '
        Me.PostcodeBindingSource.DataMember = "Postcode"
        Me.PostcodeBindingSource.DataSource = Me.PostcodesDataSet
        '
        'PostcodesDataSet
        '
        Me.PostcodesDataSet.DataSetName = "PostcodesDataSet"
        '
        'GridView1
        '
        Me.GridView1.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPostcodeID, Me.colSuburb, Me.colStateID, Me.colPostcode})
        Me.GridView1.CustomizationFormBounds = New System.Drawing.Rectangle(232, 274, 216, 199)
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        '
        'colPostcodeID
        '
        Me.colPostcodeID.Caption = "PostcodeID"
        Me.colPostcodeID.FieldName = "PostcodeGUID"
        Me.colPostcodeID.Name = "colPostcodeID"
        '
        'colSuburb
        '
        Me.colSuburb.Caption = "Suburb"
        Me.colSuburb.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.colSuburb.FieldName = "Suburb"
        Me.colSuburb.Name = "colSuburb"
        Me.colSuburb.Visible = True
        Me.colSuburb.VisibleIndex = 0
        Me.colSuburb.Width = 235
        '
        'colStateID
        '
        Me.colStateID.Caption = "State/City/Region"
        Me.colStateID.ColumnEdit = Me.ddStates
        Me.colStateID.FieldName = "StateID"
        Me.colStateID.Name = "colStateID"
        Me.colStateID.Visible = True
        Me.colStateID.VisibleIndex = 2
        Me.colStateID.Width = 95
        '
        'ddStates
        '
        Me.ddStates.AutoHeight = False
        Me.ddStates.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddStates.Name = "ddStates"
        Me.ddStates.NullText = "<No State Selected>"
        '
        'colPostcode
        '
        Me.colPostcode.Caption = "Postcode"
        Me.colPostcode.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colPostcode.FieldName = "Postcode"
        Me.colPostcode.Name = "colPostcode"
        Me.colPostcode.Visible = True
        Me.colPostcode.VisibleIndex = 1
        Me.colPostcode.Width = 57
        '
        'RepositoryItemMRUEdit1
        '
        Me.RepositoryItemMRUEdit1.AutoHeight = False
        Me.RepositoryItemMRUEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemMRUEdit1.Name = "RepositoryItemMRUEdit1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 10
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.MaxLength = 50
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'PostcodesView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "PostcodesView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PostcodeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PostcodesDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddStates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PostcodeBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents PostcodesDataSet As vellaLix.MPBF.PostcodeDataSet
    Friend WithEvents colPostcodeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSuburb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStateID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPostcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddStates As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemMRUEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
