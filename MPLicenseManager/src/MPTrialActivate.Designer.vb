<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPTrialActivate
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.lblIntro = New DevExpress.XtraEditors.LabelControl()
        Me.lblFirstName = New DevExpress.XtraEditors.LabelControl()
        Me.txtFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.lblLastName = New DevExpress.XtraEditors.LabelControl()
        Me.txtLastName = New DevExpress.XtraEditors.TextEdit()
        Me.lblEmail = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.lblPhone = New DevExpress.XtraEditors.LabelControl()
        Me.txtPhone = New DevExpress.XtraEditors.TextEdit()
        Me.lblFoundVia = New DevExpress.XtraEditors.LabelControl()
        Me.txtFoundVia = New DevExpress.XtraEditors.TextEdit()
        Me.btnStartTrial = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.lblIntro.Location = New System.Drawing.Point(12, 12)
        Me.lblIntro.Size = New System.Drawing.Size(360, 30)
        Me.lblIntro.Text = "Enter your details to start your vellaLix trial (Internet connection required)."
        Me.lblFirstName.Location = New System.Drawing.Point(12, 55)
        Me.lblFirstName.Size = New System.Drawing.Size(120, 13)
        Me.lblFirstName.Text = "First name:"
        Me.txtFirstName.Location = New System.Drawing.Point(140, 52)
        Me.txtFirstName.Size = New System.Drawing.Size(232, 20)
        Me.lblLastName.Location = New System.Drawing.Point(12, 83)
        Me.lblLastName.Size = New System.Drawing.Size(120, 13)
        Me.lblLastName.Text = "Last name:"
        Me.txtLastName.Location = New System.Drawing.Point(140, 80)
        Me.txtLastName.Size = New System.Drawing.Size(232, 20)
        Me.lblEmail.Location = New System.Drawing.Point(12, 111)
        Me.lblEmail.Size = New System.Drawing.Size(120, 13)
        Me.lblEmail.Text = "E-mail address:"
        Me.txtEmail.Location = New System.Drawing.Point(140, 108)
        Me.txtEmail.Size = New System.Drawing.Size(232, 20)
        Me.lblPhone.Location = New System.Drawing.Point(12, 139)
        Me.lblPhone.Size = New System.Drawing.Size(120, 13)
        Me.lblPhone.Text = "Phone:"
        Me.txtPhone.Location = New System.Drawing.Point(140, 136)
        Me.txtPhone.Size = New System.Drawing.Size(232, 20)
        Me.lblFoundVia.Location = New System.Drawing.Point(12, 167)
        Me.lblFoundVia.Size = New System.Drawing.Size(120, 13)
        Me.lblFoundVia.Text = "How did you find us?"
        Me.txtFoundVia.Location = New System.Drawing.Point(140, 164)
        Me.txtFoundVia.Size = New System.Drawing.Size(232, 20)
        Me.btnStartTrial.Location = New System.Drawing.Point(216, 200)
        Me.btnStartTrial.Size = New System.Drawing.Size(75, 23)
        Me.btnStartTrial.Text = "Start Trial"
        Me.btnCancel.Location = New System.Drawing.Point(297, 200)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnStartTrial
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 235)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIntro, Me.lblFirstName, Me.txtFirstName, Me.lblLastName, Me.txtLastName, Me.lblEmail, Me.txtEmail, Me.lblPhone, Me.txtPhone, Me.lblFoundVia, Me.txtFoundVia, Me.btnStartTrial, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "vellaLix Trial"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblIntro As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFirstName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFirstName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLastName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLastName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblEmail As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPhone As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFoundVia As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFoundVia As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnStartTrial As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
