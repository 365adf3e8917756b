<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbHONOS
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public WithEvents rgrpHONOS As DevExpress.XtraEditors.RadioGroup

    Private Sub InitializeComponent()
        Me.rgrpHONOS = New DevExpress.XtraEditors.RadioGroup()
        CType(Me.rgrpHONOS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rgrpHONOS
        '
        Me.rgrpHONOS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rgrpHONOS.EditValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.rgrpHONOS.Location = New System.Drawing.Point(0, 0)
        Me.rgrpHONOS.Name = "rgrpHONOS"
        Me.rgrpHONOS.Properties.Columns = 6
        Me.rgrpHONOS.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(9, Decimal), "Unknown"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Decimal), "0"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Decimal), "1"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Decimal), "2"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Decimal), "3"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Decimal), "4")})
        Me.rgrpHONOS.Properties.NullText = "9"
        Me.rgrpHONOS.Size = New System.Drawing.Size(403, 24)
        Me.rgrpHONOS.TabIndex = 0
        '
        'rbHONOS
        '
        Me.Controls.Add(Me.rgrpHONOS)
        Me.Name = "rbHONOS"
        Me.Size = New System.Drawing.Size(403, 24)
        CType(Me.rgrpHONOS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
