''' <summary>
''' The program's about dialog: its name, version, copyright and description, as the assembly gives them.
''' </summary>
Public Class AboutBox
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        Text = "About vellaLix"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 170)

        Dim info As New Label With {.Location = New Point(12, 12), .Size = New Size(336, 110)}
        info.Text = String.Format("{0}{1}Version {2}{1}{3}{1}{1}{4}", My.Application.Info.ProductName, vbNewLine, _
                                  My.Application.Info.Version, My.Application.Info.Copyright, My.Application.Info.Description)
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(273, 135)}
        Controls.Add(info)
        Controls.Add(ok)
        ' OK is both the accept and cancel button, so Enter and Esc each close the dialog with
        ' DialogResult.OK.
        AcceptButton = ok
        CancelButton = ok
    End Sub

End Class
