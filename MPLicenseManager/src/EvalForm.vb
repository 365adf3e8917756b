' Shows a trial notice that lets the user keep trying vellaLix, open the purchase page, or run the
' license manager. The caller passes the remaining trial days, and a value of -1 makes the Load
' handler lock the choice to purchase and relabel Next as Close. Next sets the DialogResult the
' caller sees and closes the form. The license button closes the form with Cancel first, then
' starts the license manager.
Imports DevExpress.XtraEditors

Public Class EvalForm
    Private _prchsURL As String
    Private daysRemaining As Integer

    Sub New(ByVal TrialDaysRemaining As Integer)
        InitializeComponent()
        daysRemaining = TrialDaysRemaining
        _prchsURL = "http://www.pricing.example/store"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Value 1 is "try vellaLix" and returns No. Value 0 is "purchase" and returns Yes after
        ' opening the store page.
        If CInt(RadioGroup1.EditValue) = 1 Then
            Me.DialogResult = DialogResult.No
        Else
            ' Only the Load handler sets this text, for an expired trial, so that case returns
            ' Cancel without opening the store page.
            If btnNext.Text = "Close" Then
                Me.DialogResult = DialogResult.Cancel
                Return
            End If
            Me.DialogResult = DialogResult.Yes

            'Now Open the browser
            Try
                ' If the browser fails to start, only a message is shown and the result stays Yes.
                Process.Start(_prchsURL)
            Catch ex As Exception
                MessageBox.Show(String.Format("vellaLix was Unable to start your web browser to visit the site {0}{1}Please open your browser and enter the address manually", _prchsURL, vbCrLf), "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        Me.Close()
    End Sub

    Private Sub btnActivate_Click(sender As System.Object, e As System.EventArgs) Handles btnLicense.Click
        'Leave here and run the Activate form
        Me.DialogResult = DialogResult.Cancel 'close this form
        Me.TopMost = False
        Me.Close()
        ' Processes pending window messages so the closed form leaves the screen before the
        ' blocking wait below.
        Application.DoEvents()
        ShowActivateForm()
    End Sub

    Public Function ShowActivateForm() As DialogResult
        Try
            Dim RetVal = System.Diagnostics.Process.Start(Application.StartupPath & "\mplicensemanager.exe")
            ' Blocks this thread until the license manager exits, and its exit code picks the
            ' result.
            RetVal.WaitForExit()
            ' Exit codes 1 and 3 return OK, but only 1 shows the restart notice. Any other code,
            ' or a failed start, falls through to Cancel.
            If RetVal.ExitCode = 1 Then
                XtraMessageBox.Show("Activated - vellaLix now must be closed and re-opened for the License to be applied", "Activation complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return DialogResult.OK

            ElseIf RetVal.ExitCode = 3 Then
                'MP 886: bypass request for activation
                Return DialogResult.OK
            End If
        Catch ex As Exception
            XtraMessageBox.Show(String.Format("Error running the vellaLix License Manager{0}{1}", vbCrLf, ex.Message), "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return DialogResult.Cancel
    End Function


    Private Sub EvalForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        If daysRemaining = -1 Then
            'trial is over
            RadioGroup1.EditValue = 0
            RadioGroup1.Enabled = False
            btnNext.Text = "Close"
            btnNext.Image = My.Resources.Resources.close_16
            LabelControl5.Text = "Trial completed"
            LabelControl4.Visible = False
        Else
            ' The label's current text is the format string, so a {0} in it becomes the day count.
            LabelControl5.Text = String.Format(LabelControl5.Text, daysRemaining)
        End If
        HyperLinkEdit1.EditValue = _prchsURL
    End Sub
End Class
