Imports vellaLix.MPPresenter
Public Class TestSettingsForm

    Private Sub TestSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failed load shows nothing; the grid then keeps the designer defaults.
        If QuadaLia1.LoadSettings() Then
            MsgBox("OK")
        End If
    End Sub

    Private Sub FileNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FileNavigator.ButtonClick

        Using oDialog = New OpenFileDialog
            Dim ReturnValue As DialogResult
            With oDialog
                .Multiselect = False
                .FileName = CType(sender, DevExpress.XtraEditors.ButtonEdit).Text
                ' Any Tag other than "repx", including none, falls back to the image filter.
                Select Case CStr(CType(sender, DevExpress.XtraEditors.ButtonEdit).Tag)
                    Case "repx"
                        .Filter = "Invoice/Payment Templates (*.REPX)|*.REPX"
                    Case Else
                        .Filter = "Image files (*.PNG;*.JPG;*.GIF;*.BMP)|*.PNG;*.JPG;*.GIF;*.BMP"
                End Select

                .Title = "Please select a file..."
                .SupportMultiDottedExtensions = False
                .ShowReadOnly = False
                .ShowHelp = False
                ReturnValue = .ShowDialog()
                If ReturnValue = System.Windows.Forms.DialogResult.OK Then
                    ' The sender is the grid's in-place editor for the focused row, so this writes
                    ' to that row only.
                    CType(sender, DevExpress.XtraEditors.ButtonEdit).EditValue = .FileName
                    ' Posts the picked path to QuadaLia1 now instead of waiting for the editor
                    ' to lose focus.
                    PropertyGridControl1.UpdateFocusedRecord()
                End If
            End With
        End Using

    End Sub

    Private Sub FolderNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FolderNavigator.ButtonClick
        'Here we will call the tool that will browse for a directory

        ' Create the dialog
        Using FolderDialog As New FolderBrowserDialog
            With FolderDialog
                ' Set options
                .Description = "Select a folder"
                .ShowNewFolderButton = True      ' let the user generate a new folder
                .SelectedPath = CType(sender, DevExpress.XtraEditors.ButtonEdit).Text      ' start from the current value

                ' Launch the dialog
                If .ShowDialog() = DialogResult.OK Then
                    CType(sender, DevExpress.XtraEditors.ButtonEdit).EditValue = .SelectedPath
                    ' Posts the picked folder to QuadaLia1 immediately, as for files.
                    PropertyGridControl1.UpdateFocusedRecord()
                End If
            End With
        End Using
    End Sub

End Class
