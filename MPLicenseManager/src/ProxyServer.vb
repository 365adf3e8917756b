' The proxy server settings that MPLicense.SetProxyServer hands to the licence client (Proxy Settings / Proxy Server buttons).
Public Class ProxyServer

    ''' <summary>
    ''' Fills the controls from the saved settings, so the dialog opens showing what btnOK last
    ''' stored.
    ''' </summary>
    Private Sub ProxyServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkUseProxyServer.Checked = My.Settings.UseProxyServer
        txtDomain.Text = My.Settings.Domain
        txtUsername.Text = My.Settings.Username
        txtPassword.Text = My.Settings.Password
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        My.Settings.UseProxyServer = chkUseProxyServer.Checked
        My.Settings.Domain = txtDomain.Text
        My.Settings.Username = txtUsername.Text
        My.Settings.Password = txtPassword.Text
        ' Save persists the four values for later runs; without it they last only until the
        ' program exits.
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves My.Settings untouched, so any edits made in the dialog are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
