''' <summary>
''' Modal dialog whose OK and Cancel buttons set DialogResult and close it, while UseWebcam exposes
''' the source picked in the rgrpSource group.
''' </summary>
Public Class ClientImageDialog

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public ReadOnly Property UseWebcam() As Integer
        Get
            ' The group's EditValue is converted implicitly to Integer.
            Return Me.rgrpSource.EditValue
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ClientImageDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.mp16
        ' Cleared on each load so a result from an earlier showing of this instance is not
        ' reported again.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub
End Class
