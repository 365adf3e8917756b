<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ATAPS_referral_type
    Inherits DevExpress.XtraEditors.ImageComboBoxEdit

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
        Me.SuspendLayout()
        '
        'Properties
        '
        Me.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("General ATAPS", "General ATAPS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Suicide Prevention", "Suicide Prevention", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Perinatal Depression", "Perinatal Depression", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bushfire", "Bushfire", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Homelessness", "Homelessness", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Aboriginal & TSI", "Aboriginal & TSI", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rural & remote", "Rural", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Children", "Children", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2010-11 Floods and Cyclone Yasi", "2010-11 Floods and Cyclone Yasi", -1)})
        '
        'ATAPS_referral_type
        '
        Me.Name = "ATAPS_referral_type"
        Me.Size = New System.Drawing.Size(289, 25)
        Me.ResumeLayout(False)

    End Sub

End Class
