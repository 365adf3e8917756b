' Edits the notes of one phone call in a dialog, or shows them read-only when opened as a
' confirmation view. The constructor loads the memo from the call and creates a presenter over
' this form. Saving writes the memo back to the call and calls the presenter's SaveCall before
' closing with OK.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraEditors


Public Class ClientPhoneCallEdit
    Implements IClientPhoneCallEdit

    Private _phoneCall As PhoneCall

    Private presenter As ClientPhoneCallEditPresenter

    Private _confirmation As Boolean

    Public Sub New(ByRef PhoneCall As PhoneCall, ByVal ConfirmationView As Boolean)
        InitializeComponent()
        _phoneCall = PhoneCall
        _confirmation = ConfirmationView

        ' In confirmation mode the save button is disabled, so btnCloseSave_Click cannot run and
        ' the call's notes stay unchanged.
        Select Case _confirmation
            Case False
                Me.Text = "Edit Phone Call/Other Message - " & _phoneCall.ClientName
            Case True
                Me.Text = "Confirmation Message (Read only) - " & _phoneCall.ClientName
                Me.MemoEdit1.Properties.ReadOnly = True
                btnCloseSave.Enabled = False
                btnCancel.Text = "Close"
        End Select

        Me.MemoEdit1.Text = _phoneCall.CallNotes
        Me.Icon = My.Resources.mp16
        presenter = New ClientPhoneCallEditPresenter(Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only edit mode asks before discarding changes; in confirmation mode the Close button
        ' exits at once.
        If Not _confirmation Then
            If XtraMessageBox.Show("Close without saving?", "Cancel update", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnCloseSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseSave.Click
        ' The notes are copied into the call before SaveCall, so the save sees the edited text.
        _phoneCall.CallNotes = MemoEdit1.Text
        presenter.SaveCall()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Property PhoneCall() As MPPresenter.PhoneCall Implements MPPresenter.IClientPhoneCallEdit.PhoneCall
        Get
            Return _phoneCall
        End Get
        Set(ByVal value As MPPresenter.PhoneCall)
            _phoneCall = value
        End Set
    End Property

End Class
