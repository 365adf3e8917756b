' Collects a new password twice, keeping the confirm box disabled until the first entry has at
' least four characters and flagging mismatches as either box changes. On OK it hands the password
' to AuthorisePresenter through the IAuthorise implementation, copies it to the owning LoginForm
' and closes. The presenter gets this form as its view in the constructor.
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter

Public Class PasswordUpdateForm
    Implements MPPresenter.IAuthorise

    Dim presenter As AuthorisePresenter

    Public Sub New()
        InitializeComponent()
        presenter = New AuthorisePresenter(Me)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK does nothing while the first entry is under four characters.
        If Not txtPwd2.Enabled Then Exit Sub

        If txtPwd1.Text <> txtPwd2.Text Then
            MessageBox.Show("Passwords differ, please try again", My.Resources.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        SetPassword(txtPwd1.Text)
        ' The dialog must be owned by a LoginForm for this assignment to work.
        Dim LF As LoginForm = Owner
        LF.Password = txtPwd1.Text
        Me.Close()
    End Sub

    Private Sub txtPwd1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwd1.TextChanged
        ' For example, "abc" keeps the confirm box disabled with the hint shown, while "abcd"
        ' enables it. The match is rechecked here because editing the first box can create or
        ' clear a mismatch.
        If Len(txtPwd1.Text) >= 4 Then
            txtPwd2.Enabled = True
            lblPwdInfo.Visible = False
            If txtPwd1.Text <> txtPwd2.Text Then
                ErrorProvider1.SetError(txtPwd2, "Passwords do not match")
            Else
                ErrorProvider1.SetError(txtPwd2, "")
            End If
        Else
            txtPwd2.Enabled = False
            lblPwdInfo.Visible = True
            ErrorProvider1.SetError(txtPwd2, "")

        End If
    End Sub

    Private Sub txtPwd2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwd2.TextChanged
        ' No error is shown until the first entry is long enough.
        If txtPwd2.Enabled Then
            If txtPwd1.Text <> txtPwd2.Text Then
                ErrorProvider1.SetError(txtPwd2, "Passwords do not match")
            Else
                ErrorProvider1.SetError(txtPwd2, "")
            End If
        End If
    End Sub

    Private Sub PasswordUpdateForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
    End Sub

    Public Sub SetPassword(NewPassword As String) Implements IAuthorise.SetPassword
        presenter.SetPassword(NewPassword)
    End Sub

    Public ReadOnly Property UserID As Integer Implements IAuthorise.UserID
        Get
            Return My.MyApplication.UserID
        End Get
    End Property

    Public Property Password As String Implements IAuthorise.Password
        Get
            Return txtPwd1.Text
        End Get
        Set(value As String)
            ' Both boxes get the same value, so no mismatch is flagged.
            txtPwd1.EditValue = value
            txtPwd2.EditValue = value
        End Set
    End Property
End Class
