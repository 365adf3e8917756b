<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientImageDialog
    Inherits DevExpress.XtraEditors.XtraMessageBoxForm

    Friend WithEvents rgrpSource As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Private Sub InitializeComponent()
        rgrpSource = New DevExpress.XtraEditors.RadioGroup
        btnOK = New DevExpress.XtraEditors.SimpleButton
        btnCancel = New DevExpress.XtraEditors.SimpleButton
        CType(rgrpSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        '
        'rgrpSource
        '
        rgrpSource.EditValue = 0
        rgrpSource.Location = New System.Drawing.Point(12, 12)
        rgrpSource.Name = "rgrpSource"
        rgrpSource.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Acquire from Webcam"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Load from File"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Delete Image (Removes current image)")})
        rgrpSource.Size = New System.Drawing.Size(257, 107)
        rgrpSource.TabIndex = 0
        '
        'btnOK
        '
        btnOK.Location = New System.Drawing.Point(90, 152)
        btnOK.Name = "btnOK"
        btnOK.Size = New System.Drawing.Size(98, 23)
        btnOK.TabIndex = 1
        btnOK.Text = "OK"
        '
        'btnCancel
        '
        btnCancel.Location = New System.Drawing.Point(194, 152)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New System.Drawing.Size(75, 23)
        btnCancel.TabIndex = 2
        btnCancel.Text = "Cancel"
        '
        'ClientImageDialog
        '
        ClientSize = New System.Drawing.Size(281, 187)
        Controls.Add(btnCancel)
        Controls.Add(btnOK)
        Controls.Add(rgrpSource)
        Name = "ClientImageDialog"
        Text = "Select Image Source..."
        CType(rgrpSource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub

End Class
