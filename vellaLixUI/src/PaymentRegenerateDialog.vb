Imports DevExpress.XtraEditors

''' <summary>
''' Asks before the payment generated with an invoice is changed: the action is "Update" (the
''' payment follows the invoice's new total) or "Delete" (the invoice no longer generates one).
''' OK goes ahead; Cancel leaves the payment as it is.
''' </summary>
Public Class PaymentRegenerateDialog
    Inherits XtraForm

    Public Sub New(ByVal Action As String)
        Text = "Auto-generated Payment"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(380, 110)
        Dim lblMessage As New LabelControl With {.AutoSize = False, .Location = New Point(12, 12), .Size = New Size(356, 50),
            .Text = String.Format("This Invoice has a Payment generated with it.{0}{1} that Payment?", vbNewLine, Action)}
        Dim btnOK As New SimpleButton With {.Text = Action, .DialogResult = DialogResult.OK, .Location = New Point(212, 74), .Width = 75}
        Dim btnCancel As New SimpleButton With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(293, 74), .Width = 75}
        Controls.AddRange(New Control() {lblMessage, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub
End Class
