' The trial sign-up that MPLicense.SetEvalKey shows before it asks the licence server for a trial key:
' the user's name, e-mail address, phone and how they found vellaLix.
Public Class MPTrialActivate

    Public ReadOnly Property FirstName() As String
        Get
            Return txtFirstName.Text
        End Get
    End Property

    Public ReadOnly Property LastName() As String
        Get
            Return txtLastName.Text
        End Get
    End Property

    Public ReadOnly Property EmailAddress() As String
        Get
            Return txtEmail.Text
        End Get
    End Property

    Public ReadOnly Property Phone() As String
        Get
            Return txtPhone.Text
        End Get
    End Property

    Public ReadOnly Property FoundVia() As String
        Get
            Return txtFoundVia.Text
        End Get
    End Property

    ' Called once the trial is activated. The mailing-list service is an outside host these machines lack,
    ' so no subscription is sent.
    Public Sub ProcessMailChimpSubscribes()
    End Sub

    Private Sub btnStartTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartTrial.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
