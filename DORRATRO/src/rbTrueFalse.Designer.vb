<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbTrueFalse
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
        Me.rgrpTrueFalse = New DevExpress.XtraEditors.RadioGroup()
        CType(Me.rgrpTrueFalse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rgrpTrueFalse
        '
        Me.rgrpTrueFalse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rgrpTrueFalse.EditValue = False
        Me.rgrpTrueFalse.Location = New System.Drawing.Point(0, 0)
        Me.rgrpTrueFalse.Name = "rgrpTrueFalse"
        Me.rgrpTrueFalse.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "True"), New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "False")})
        Me.rgrpTrueFalse.Size = New System.Drawing.Size(153, 27)
        Me.rgrpTrueFalse.TabIndex = 0
        '
        'rbTrueFalse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rgrpTrueFalse)
        Me.Name = "rbTrueFalse"
        Me.Size = New System.Drawing.Size(153, 27)
        CType(Me.rgrpTrueFalse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents rgrpTrueFalse As DevExpress.XtraEditors.RadioGroup

End Class
