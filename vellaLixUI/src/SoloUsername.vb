' Collects a first and last name and a password typed twice, then saves both when Next is pressed.
' The TextChanged handlers keep Next disabled until the first password has at least four
' characters and the second copy matches. The click handler repeats these checks, passes the
' password to the presenter through SetPassword and writes the names with UpdateName. The
' presenter is given this form as its IAuthorise view, so it can read Password and UserID back
' from it.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports vellaLix.MPPresenter
Imports MPLicense
Imports System.Windows.Forms

Public Class SoloUsername
    Implements MPPresenter.IAuthorise



    ''' <summary>
    ''' Built in the constructor with this form as its view; SetPassword hands all password work to
    ''' it.
    ''' </summary>
    Private presenter As AuthorisePresenter

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        presenter = New AuthorisePresenter(Me)
        ' Mono closes a modal form as soon as a button sets its DialogResult, before the button's Click
        ' handler runs (Windows closes it after), so btnNext_Click sets the result once its checks pass.
        btnNext.DialogResult = DialogResult.None
    End Sub
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click

        ' Only empty fields are caught here, so a name of spaces alone passes.
        If txtFirst.Text = String.Empty Or txtLast.Text = String.Empty Then
            XtraMessageBox.Show("Please enter your First and Last names before continuing",
                                "Name Validation",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
            ' Keeping the result at None leaves the modal form open so the user can correct the
            ' names.
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If

        ' A disabled second box means the first password is shorter than four characters, so the
        ' click does nothing and shows no message.
        If txtPwd2.Enabled = False Then Exit Sub


        ' ------------------------------------------------
        ' Password text changes will fire text_changed event
        ' then checks regarding errors will be run and button enabled only if error free.
        ' ------------------------------------------------

        If txtPwd1.Text <> txtPwd2.Text Then
            MessageBox.Show("Passwords differ, please try again", My.Resources.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If

      
        ' The password is saved before the names, so a failing name update still leaves the new
        ' password stored.
        SetPassword(txtPwd1.Text)
        UpdateName(txtFirst.Text, txtLast.Text)


        ' Only this line closes the dialog with OK, after every check has passed.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub UpdateName(ByVal First As String, ByVal Last As String)

        Dim Coms As IDbCommand = Config.getDBCommand
        Dim PFirst As IDataParameter
        Dim PLast As IDataParameter

        ' The flag picks the parameter type: SqlCe parameters for the local database, SqlClient
        ' parameters for the network one.
        Dim b As Boolean = Config.getIsNetworkVersion

        If b = False Then
            PFirst = New SqlCeParameter("@First", SqlDbType.NVarChar, 50)
            PLast = New SqlCeParameter("@Last", SqlDbType.NVarChar, 50)

        Else
            PFirst = New SqlParameter("@First", SqlDbType.NVarChar, 50)
            PLast = New SqlParameter("@Last", SqlDbType.NVarChar, 50)

        End If

        PFirst.Value = First
        PLast.Value = Last


        Coms.Parameters.Add(PFirst)
        Coms.Parameters.Add(PLast)

        With Coms
            .CommandType = CommandType.Text
            ' This always updates the row whose UserID is 1, not the value of the UserID property.
            .CommandText = "UPDATE Users SET UserFirstName=@First ,UserLastName=@Last WHERE UserID = 1"
            ' The command comes with its connection closed, and the Finally block closes it again
            ' even when the update throws.
            .Connection.Open()
            Try
                .ExecuteNonQuery()
            Finally
                .Connection.Close()
            End Try
        End With


    End Sub
    
    Private Sub txtPwd1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPwd1.TextChanged

        ' For example, "abc" has length 3 and takes the Else branch, while "abcd" enables the
        ' second box.
        If Len(txtPwd1.Text) >= 4 Then

            txtPwd2.Enabled = True
            lblPwdInfo.Visible = False

            ' ------------------------------------------------
            ' unlike login, can't remember the old pwd to compare with new,
            ' so checks are made for second instance of pwd
            ' ------------------------------------------------

            If txtPwd1.Text <> txtPwd2.Text Then
                Me.ErrorProvider1.SetError(txtPwd2, "Passwords do not match")
                btnNext.Enabled = False
            Else
                Me.ErrorProvider1.SetError(txtPwd2, "")
                btnNext.Enabled = True
            End If

        Else

            ' Clearing the error here stops a stale mismatch icon from staying on a disabled box.
            txtPwd2.Enabled = False
            lblPwdInfo.Visible = True
            Me.ErrorProvider1.SetError(txtPwd2, "")
            btnNext.Enabled = False

        End If

    End Sub

    Private Sub txtPwd2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPwd2.TextChanged

        ' While the box is disabled, the first box's handler has already set the button state.
        If txtPwd2.Enabled Then

            If txtPwd1.Text <> txtPwd2.Text Then
                Me.ErrorProvider1.SetError(txtPwd2, "Passwords do not match")
                btnNext.Enabled = False
            Else
                Me.ErrorProvider1.SetError(txtPwd2, "")
                btnNext.Enabled = True
            End If
        End If

    End Sub

    Private Sub PasswordUpdateForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.BringToFront()

        ' Next starts disabled and is enabled only by the password handlers.
        btnNext.Enabled = False
        lblPwdInfo.Visible = True
        txtFirst.SelectAll()


    End Sub

    Public Sub SetPassword(ByVal NewPassword As String) Implements MPPresenter.IAuthorise.SetPassword

        presenter.SetPassword(NewPassword)

    End Sub

    Public ReadOnly Property UserID As Integer Implements MPPresenter.IAuthorise.UserID
        Get
            Return My.MyApplication.UserID
        End Get
    End Property

    ''' <summary>
    ''' The setter fills both boxes with the same value, so they match and the Next button can be
    ''' enabled.
    ''' </summary>
    Public Property Password As String Implements MPPresenter.IAuthorise.Password
        Get
            Return txtPwd1.Text

        End Get
        Set(value As String)

            txtPwd1.EditValue = value
            txtPwd2.EditValue = value


        End Set
    End Property

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
