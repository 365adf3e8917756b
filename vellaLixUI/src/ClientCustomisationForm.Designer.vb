Imports DevExpress.XtraLayout.Customization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientCustomisationForm
    Inherits DevExpress.XtraLayout.Customization.CustomizationForm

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
        CType(Me.layoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutControl1.SuspendLayout()
        CType(Me.layoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.buttonsPanelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutTreeViewGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutTreeViewItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hiddenItemsList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hiddenItemsListItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.propertyGridItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hiddenItemsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'layoutControl1
        '
        Me.layoutControl1.OptionsCustomizationForm.ShowPropertyGrid = True
        Me.layoutControl1.Size = New System.Drawing.Size(450, 424)
        Me.layoutControl1.Controls.SetChildIndex(Me.buttonsPanel1, 0)
        Me.layoutControl1.Controls.SetChildIndex(Me.layoutTreeView1, 0)
        Me.layoutControl1.Controls.SetChildIndex(Me.hiddenItemsList1, 0)
        Me.layoutControl1.Controls.SetChildIndex(Me.customizationPropertyGrid1, 0)
        '
        'layoutTreeView1
        '
        Me.layoutTreeView1.Location = New System.Drawing.Point(16, 73)
        Me.layoutTreeView1.ShowHiddenItemsInTreeView = False
        Me.layoutTreeView1.Size = New System.Drawing.Size(210, 333)
        '
        'buttonsPanel1
        '
        Me.buttonsPanel1.Size = New System.Drawing.Size(111, 25)
        '
        'layoutControlGroup1
        '
        Me.layoutControlGroup1.Size = New System.Drawing.Size(450, 424)
        '
        'buttonsPanelItem
        '
        Me.buttonsPanelItem.Size = New System.Drawing.Size(448, 36)
        '
        'tabbedControlGroup1
        '
        Me.tabbedControlGroup1.Size = New System.Drawing.Size(242, 386)
        '
        'layoutTreeViewGroup
        '
        Me.layoutTreeViewGroup.Size = New System.Drawing.Size(221, 344)
        '
        'layoutTreeViewItem
        '
        Me.layoutTreeViewItem.Size = New System.Drawing.Size(221, 344)
        '
        'hiddenItemsList1
        '
        Me.hiddenItemsList1.Size = New System.Drawing.Size(210, 333)
        '
        'hiddenItemsListItem
        '
        Me.hiddenItemsListItem.Size = New System.Drawing.Size(221, 344)
        '
        'customizationPropertyGrid1
        '
        Me.customizationPropertyGrid1.Location = New System.Drawing.Point(255, 43)
        Me.customizationPropertyGrid1.Size = New System.Drawing.Size(189, 375)
        '
        'propertyGridItem
        '
        Me.propertyGridItem.Location = New System.Drawing.Point(248, 36)
        Me.propertyGridItem.Size = New System.Drawing.Size(200, 386)
        '
        'splitterItem1
        '
        Me.splitterItem1.Location = New System.Drawing.Point(242, 36)
        Me.splitterItem1.Size = New System.Drawing.Size(6, 386)
        '
        'hiddenItemsGroup
        '
        Me.hiddenItemsGroup.Size = New System.Drawing.Size(221, 344)
        '
        'ClientCustomisationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 424)
        Me.Name = "ClientCustomisationForm"
        Me.Text = "ClientCustomisationForm"
        CType(Me.layoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutControl1.ResumeLayout(False)
        CType(Me.layoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.buttonsPanelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutTreeViewGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutTreeViewItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hiddenItemsList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hiddenItemsListItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.propertyGridItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hiddenItemsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
