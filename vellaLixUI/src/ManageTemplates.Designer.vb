<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageTemplates
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.gvTemplates = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDocumentName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDocumentPath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colExtension = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkDelete = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.btnUpgrade = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.colUpgrade = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        Me.GridControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.gvTemplates
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnUpgrade, Me.chkDelete})
        Me.GridControl1.Size = New System.Drawing.Size(551, 214)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTemplates})
        '
        'gvTemplates
        '
        Me.gvTemplates.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID, Me.colDocumentName, Me.colDocumentPath, Me.colExtension, Me.colDelete, Me.colUpgrade})
        Me.gvTemplates.GridControl = Me.GridControl1
        Me.gvTemplates.Name = "gvTemplates"
        Me.gvTemplates.OptionsCustomization.AllowFilter = False
        Me.gvTemplates.OptionsCustomization.AllowGroup = False
        Me.gvTemplates.OptionsMenu.EnableColumnMenu = False
        Me.gvTemplates.OptionsMenu.EnableFooterMenu = False
        Me.gvTemplates.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvTemplates.OptionsView.ShowGroupPanel = False
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        '
        'colDocumentName
        '
        Me.colDocumentName.Caption = "Document Name (click and type to edit name)"
        Me.colDocumentName.FieldName = "FileName"
        Me.colDocumentName.Name = "colDocumentName"
        Me.colDocumentName.Visible = True
        Me.colDocumentName.VisibleIndex = 0
        Me.colDocumentName.Width = 407
        '
        'colDocumentPath
        '
        Me.colDocumentPath.Caption = "FullPath"
        Me.colDocumentPath.FieldName = "FilePath"
        Me.colDocumentPath.Name = "colDocumentPath"
        '
        'colExtension
        '
        Me.colExtension.Caption = "Extension"
        Me.colExtension.FieldName = "Extension"
        Me.colExtension.Name = "colExtension"
        '
        'colDelete
        '
        Me.colDelete.AppearanceHeader.Options.UseTextOptions = True
        Me.colDelete.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDelete.Caption = "Delete"
        Me.colDelete.ColumnEdit = Me.chkDelete
        Me.colDelete.FieldName = "DeleteTemplate"
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Visible = True
        Me.colDelete.VisibleIndex = 1
        Me.colDelete.Width = 65
        '
        'chkDelete
        '
        Me.chkDelete.AutoHeight = False
        Me.chkDelete.Name = "chkDelete"
        '
        'btnUpgrade
        '
        Me.btnUpgrade.AutoHeight = False
        Me.btnUpgrade.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up)})
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(398, 216)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(134, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(258, 216)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(134, 26)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "Save Changes"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(0, 216)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(134, 26)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add..."
        '
        'colUpgrade
        '
        Me.colUpgrade.AppearanceHeader.Options.UseTextOptions = True
        Me.colUpgrade.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colUpgrade.Caption = "Upgrade"
        Me.colUpgrade.ColumnEdit = Me.btnUpgrade
        Me.colUpgrade.Name = "colUpgrade"
        Me.colUpgrade.ToolTip = "If you find that some of your templates are not opening, click this button to upg" & _
            "rade them to the required format."
        Me.colUpgrade.Visible = True
        Me.colUpgrade.VisibleIndex = 2
        '
        'ManageTemplates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 244)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "ManageTemplates"
        Me.Text = "Manage Templates"
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTemplates As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDocumentName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDocumentPath As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnUpgrade As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colExtension As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkDelete As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colUpgrade As DevExpress.XtraGrid.Columns.GridColumn
End Class
