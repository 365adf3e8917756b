' Shows a getting-started web page and lets the user choose whether this form appears at startup.
' The choice is read from the shared application setting when the form loads and written back to
' it when the form closes.
Imports DevExpress.XtraEditors

Public Class GettingStarted

    Private Sub GettingStarted_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Saving here rather than in the checkbox handler means every way of closing the form,
        ' including btnClose, keeps the latest choice.
        My.MyApplication.LANNEVEL.RunStartupWizard = chkShowAtStartup.Checked

    End Sub

    Private Sub GettingStarted_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = My.Resources.mp16

        chkShowAtStartup.Checked = My.MyApplication.LANNEVEL.RunStartupWizard
        WebBrowser1.Navigate(MPLicense.Config.GetRegistryValue("GettingStartedUrl", "http://www.clinic-software.example/GettingStartedIntro.html"))

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub chkShowAtStartup_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShowAtStartup.CheckedChanged
        ' Only unchecking shows the hint, so checking the box again stays silent.
        If chkShowAtStartup.Checked = False Then
            XtraMessageBox.Show("You can open this screen again from the 'Getting Started' link at the top of the screen or from the Help Ribbon Group", "Show 'Getting Started'", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub
End Class
