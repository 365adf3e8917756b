''' <summary>
''' A small dialog: its fields go on btnMain, and the button row below it holds Print, OK, Cancel and
''' Apply. OK calls OKClose and Cancel calls CancelEdit, which each dialog overrides.
''' </summary>
Public Class BaseSmallD
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents btnMain As New DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlButtons As New DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnPrint As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnApply As New DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        btnMain.Dock = DockStyle.Fill
        pnlButtons.Dock = DockStyle.Bottom
        pnlButtons.Height = 29
        btnPrint.Text = "Print"
        btnOK.Text = "OK"
        btnCancel.Text = "Cancel"
        btnApply.Text = "Apply"
        ' Left to right: Print at the left edge, then OK, Cancel and Apply at the right edge.
        btnPrint.Location = New Point(6, 3)
        Dim right As Integer = pnlButtons.Width
        For Each button As DevExpress.XtraEditors.SimpleButton In New DevExpress.XtraEditors.SimpleButton() {btnApply, btnCancel, btnOK}
            right -= 81
            button.Location = New Point(right, 3)
            button.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Next
        pnlButtons.Controls.AddRange(New Control() {btnPrint, btnOK, btnCancel, btnApply})
        Controls.Add(btnMain)
        Controls.Add(pnlButtons)
        CancelButton = btnCancel
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Protected Overridable Sub OKClose()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Protected Overridable Sub CancelEdit()
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        OKClose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        CancelEdit()
    End Sub

End Class
