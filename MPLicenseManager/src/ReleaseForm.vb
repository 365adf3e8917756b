' Asks the user to confirm, then releases the license on this computer through MPLicense and
' closes the form. A user who is not an administrator sees a shield on the button. Confirming then
' records a "Release" action, starts this executable again with elevation and the arguments "auto
' release", and closes this form. When the form is shown in a session that VistaTools reports as
' automatic and administrative, with a "release" action, it releases at once without asking.
Imports DevExpress.XtraEditors

Public Class ReleaseForm

    Private Sub btnRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelease.Click
        Dim reply As DialogResult = XtraMessageBox.Show("Are you sure you wish to deactivate vellaLix on this computer?", "Confirm deactivation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If reply = DialogResult.Yes Then
            If Not VistaTools.IsUserAnAdmin Then
                ' not an admin
                Dim Info As New System.Diagnostics.ProcessStartInfo
                Info.ErrorDialog = True
                Info.ErrorDialogParentHandle = Handle
                Info.FileName = Application.ExecutablePath
                Info.Arguments = "auto release"
                ' The "runas" verb asks Windows for elevation, and ErrorDialog shows any launch
                ' error against this form.
                Info.Verb = "runas"
                ' Recorded before the new process starts.
                VistaTools.SaveMPUpdateData("Release")
                Process.Start(Info)
                Me.Close()
            Else
                ReleaseLicense()
            End If
        End If
    End Sub

    Private Sub ReleaseLicense()
        Dim mpLicense As New MPLicense(False)
        mpLicense.ReleaseLicense(False)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub btnProxyServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProxyServer.Click
        Dim dlg As New ProxyServer
        dlg.StartPosition = FormStartPosition.CenterParent
        dlg.ShowDialog()
    End Sub

    Private Sub ReleaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.mp16
        If Not VistaTools.IsUserAnAdmin Then
            ' The shield is half the button's client height, so a 30-pixel button gets a 15-pixel
            ' icon.
            Dim IconSize As Integer = CInt(btnRelease.ClientSize.Height / 2)
            Dim MPIcon As Icon = New Icon(SystemIcons.Shield, IconSize, IconSize)
            btnRelease.Image = Bitmap.FromHicon(MPIcon.Handle)
        End If
    End Sub

    Private Sub ReleaseForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' ToLower makes the action check ignore case.
        If VistaTools.Auto AndAlso VistaTools.IsUserAnAdmin AndAlso VistaTools.Action.ToLower = "release" Then
            ' The button is disabled and pending messages are processed so the form can redraw
            ' before the release runs.
            btnRelease.Enabled = False
            Application.DoEvents()
            ReleaseLicense()
        End If
    End Sub

End Class
