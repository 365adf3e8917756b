<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ATAPS_eng_level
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
        Me.ImageComboBoxEdit1 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageComboBoxEdit1
        '
        Me.ImageComboBoxEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageComboBoxEdit1.Location = New System.Drawing.Point(0, 0)
        Me.ImageComboBoxEdit1.Name = "ImageComboBoxEdit1"
        Me.ImageComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Very Well", "Very Well", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Well", "Well", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not Well", "Not Well", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not at All", "Not at All", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Unknown", "Unknown", -1)})
        Me.ImageComboBoxEdit1.Size = New System.Drawing.Size(150, 20)
        Me.ImageComboBoxEdit1.TabIndex = 0
        '
        'ATAPS_eng_level
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ImageComboBoxEdit1)
        Me.Name = "ATAPS_eng_level"
        Me.Size = New System.Drawing.Size(150, 25)
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageComboBoxEdit1 As DevExpress.XtraEditors.ImageComboBoxEdit

End Class
