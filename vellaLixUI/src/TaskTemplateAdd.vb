Imports DevExpress.XtraEditors

''' <summary>
''' Adds a task template (or edits the one given) in the caller's unit of work: its name, default
''' delay in days and default message. The caller commits the session when the form closes with OK.
''' </summary>
Public Class TaskTemplateAdd
    Inherits XtraForm

    Private ReadOnly txtName As New TextEdit() With {.Dock = DockStyle.Top}
    Private ReadOnly spnDefaultDelay As New SpinEdit() With {.Dock = DockStyle.Top}
    Private ReadOnly meDefaultMessage As New MemoEdit() With {.Dock = DockStyle.Fill}

    Private ReadOnly _session As DevExpress.Xpo.UnitOfWork

    ' The template edited; a new one is made in the session only when the form closes with OK.
    Public ReadOnly Property TaskTemplate As Data.TaskTemplate

    Public Sub New(ByVal session As DevExpress.Xpo.UnitOfWork, ByVal template As Data.TaskTemplate)
        _session = session
        _TaskTemplate = template
        Text = "Add new Task Template"
        Size = New Size(360, 280)
        StartPosition = FormStartPosition.CenterParent
        If template IsNot Nothing Then
            txtName.Text = template.Name
            spnDefaultDelay.Value = template.DefaultDelay
            meDefaultMessage.Text = template.DefaultMessage
        End If
        Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .Height = 32, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnCancel As New SimpleButton() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        Dim btnOK As New SimpleButton() With {.Text = "OK", .DialogResult = DialogResult.OK}
        buttons.Controls.AddRange(New Control() {btnCancel, btnOK})
        Controls.AddRange(New Control() {meDefaultMessage, New LabelControl() With {.Text = "Default message", .Dock = DockStyle.Top},
                                         spnDefaultDelay, New LabelControl() With {.Text = "Default delay (days)", .Dock = DockStyle.Top},
                                         txtName, New LabelControl() With {.Text = "Name", .Dock = DockStyle.Top}, buttons})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        If DialogResult <> DialogResult.OK Then Return
        If TaskTemplate Is Nothing Then _TaskTemplate = New Data.TaskTemplate(_session)
        TaskTemplate.Name = txtName.Text.Trim()
        TaskTemplate.DefaultDelay = CInt(spnDefaultDelay.Value)
        TaskTemplate.DefaultMessage = meDefaultMessage.Text
    End Sub
End Class
