' Collects a license activation key and activates it through MPLicense, relaunching itself with
' administrator rights when needed. A non-admin click saves the entered values with
' VistaTools.SaveMPUpdateData, starts this executable again with the runas verb and the argument
' auto, then closes. In the new instance, the Shown handler reads the saved values back, fills the
' form and runs the same ActivateLicense path without user input. The radio group chooses internet
' or manual activation, which controls whether the computer key can be edited.
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Security.Principal

Public Class MPLicenseActivate

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        ' An empty key stops here, before any elevation or activation is tried.
        If txtActivationKey.Text = "" Then
            MessageBox.Show("No License Key entered", "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' safety check to ensure we are elevated.
        ' this was added to counter a rare occurance where Windows 7/8 was not elevating the user properly.
        If VistaTools.IsUserAnAdmin = False Then

            Dim pi As New ProcessStartInfo()
            pi.ErrorDialog = True
            pi.ErrorDialogParentHandle = Me.Handle
            pi.FileName = Application.ExecutablePath
            pi.Arguments = "auto"
            ' This verb will cause it to run elevated/with admin privs. To elevate it to admin, pass the Verb property of ProcessStartInfo the string “runas”.
            pi.Verb = "runas"

            ' The values must be saved before the new process starts, so the elevated instance has
            ' something to read in its Shown handler.
            VistaTools.SaveMPUpdateData("Activate", txtActivationKey.Text, txtComputerKey.Text, CBool(rgrpInternetActivation.EditValue))
            System.Diagnostics.Process.Start(pi)
            ' This non-elevated form closes without setting a DialogResult; the elevated process
            ' continues the activation.
            Me.Close()
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Any exception is shown as a message, and the form still closes below.
            ActivateLicense()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error activating license", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try

        Me.Close()

    End Sub

    Private Sub ActivateLicense()

        Cursor.Current = Cursors.WaitCursor

        Using l As New MPLicense(False)
            ' The four empty strings are passed as they stand; the computer key is passed even
            ' when internet activation is selected.
            If l.ActivateProduct(txtActivationKey.Text, "", "", "", "", CBool(rgrpInternetActivation.EditValue), txtComputerKey.Text) = True Then
                DialogResult = DialogResult.OK
            Else
                DialogResult = DialogResult.Cancel
            End If
        End Using

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub MPLicenseActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = My.Resources.mp16

        If VistaTools.IsUserAnAdmin = False Then

            ' The shield is half the button's height, so a 23-pixel button gives 11.5, which CInt
            ' rounds to a 12-pixel icon.
            Dim size As Integer = CInt(btnActivate.ClientSize.Height / 2)
            Dim MyIcon As New Icon(SystemIcons.Shield, size, size)
            btnActivate.Image = Bitmap.FromHicon(MyIcon.Handle)

        End If

    End Sub


    Private Sub btnProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProxy.Click

        Using frm As New ProxyServer
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
        End Using

    End Sub

    Private Sub rgrpInternetActivation_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgrpInternetActivation.EditValueChanged

        ' isManual is always True, so the ElseIf branch runs exactly when internet activation is
        ' selected.
        Dim isManual As Boolean = True
        Dim isInternet As Boolean = CBool(rgrpInternetActivation.EditValue)

        If isInternet = False Then
            txtComputerKey.Enabled = True
            btnActivate.Text = "Activate License"
        ElseIf isInternet = isManual Then
            txtComputerKey.Enabled = False
            btnActivate.Text = "Activate License (Internet connection required)"
        End If

    End Sub

    Private Sub MPLicenseActivate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If VistaTools.Auto = True Then

            If VistaTools.IsUserAnAdmin = True Then

                If VistaTools.Action.ToLower = "activate" Then


                    'this pulls all the data from the file just saved before the new process was created
                    VistaTools.ReadMPUpdateData()
                    txtActivationKey.Text = VistaTools.ActivationKey
                    txtComputerKey.Text = VistaTools.ComputerKey
                    ' Setting EditValue raises EditValueChanged, which resets the button text, so
                    ' the suffix below must be appended after this line.
                    rgrpInternetActivation.EditValue = VistaTools.InternetActivation
                    btnActivate.Text += " - please wait..."
                    Me.TopMost = False
                    ' The disabled form blocks input, and DoEvents lets it repaint before the
                    ' blocking activation call.
                    Me.Enabled = False
                    Application.DoEvents()
                    ActivateLicense()

                End If

            End If

        End If

    End Sub

End Class
