<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyServer
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.chkUseProxyServer = New DevExpress.XtraEditors.CheckEdit()
        Me.lblDomain = New DevExpress.XtraEditors.LabelControl()
        Me.txtDomain = New DevExpress.XtraEditors.TextEdit()
        Me.lblUsername = New DevExpress.XtraEditors.LabelControl()
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.chkUseProxyServer.Location = New System.Drawing.Point(12, 12)
        Me.chkUseProxyServer.Size = New System.Drawing.Size(300, 20)
        Me.chkUseProxyServer.Properties.Caption = "Use a proxy server"
        Me.lblDomain.Location = New System.Drawing.Point(12, 45)
        Me.lblDomain.Size = New System.Drawing.Size(80, 13)
        Me.lblDomain.Text = "Domain:"
        Me.txtDomain.Location = New System.Drawing.Point(100, 42)
        Me.txtDomain.Size = New System.Drawing.Size(212, 20)
        Me.lblUsername.Location = New System.Drawing.Point(12, 73)
        Me.lblUsername.Size = New System.Drawing.Size(80, 13)
        Me.lblUsername.Text = "User name:"
        Me.txtUsername.Location = New System.Drawing.Point(100, 70)
        Me.txtUsername.Size = New System.Drawing.Size(212, 20)
        Me.lblPassword.Location = New System.Drawing.Point(12, 101)
        Me.lblPassword.Size = New System.Drawing.Size(80, 13)
        Me.lblPassword.Text = "Password:"
        Me.txtPassword.Location = New System.Drawing.Point(100, 98)
        Me.txtPassword.Size = New System.Drawing.Size(212, 20)
        Me.txtPassword.Properties.PasswordChar = "*"c
        Me.btnOK.Location = New System.Drawing.Point(156, 134)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnCancel.Location = New System.Drawing.Point(237, 134)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 169)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkUseProxyServer, Me.lblDomain, Me.txtDomain, Me.lblUsername, Me.txtUsername, Me.lblPassword, Me.txtPassword, Me.btnOK, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Proxy Server"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents chkUseProxyServer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblDomain As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDomain As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblUsername As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
