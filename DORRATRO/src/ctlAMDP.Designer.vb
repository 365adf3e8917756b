<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlAMDP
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
        Me.rgrpAMDP = New DevExpress.XtraEditors.RadioGroup()
        CType(Me.rgrpAMDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rgrpAMDP
        '
        Me.rgrpAMDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rgrpAMDP.EditValue = ""
        Me.rgrpAMDP.Location = New System.Drawing.Point(0, 0)
        Me.rgrpAMDP.Name = "rgrpAMDP"
        Me.rgrpAMDP.Properties.Columns = 4
        Me.rgrpAMDP.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("A", "A"), New DevExpress.XtraEditors.Controls.RadioGroupItem("M", "M"), New DevExpress.XtraEditors.Controls.RadioGroupItem("D", "DP")})
        Me.rgrpAMDP.Size = New System.Drawing.Size(134, 32)
        Me.rgrpAMDP.TabIndex = 0
        '
        'ctlAMDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rgrpAMDP)
        Me.Name = "ctlAMDP"
        Me.Size = New System.Drawing.Size(134, 32)
        CType(Me.rgrpAMDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rgrpAMDP As DevExpress.XtraEditors.RadioGroup

End Class
