' Exposes a DevExpress RadioGroup as an integer score control: EditValue passes reads and writes
' straight to the group, and ScoreChanged fires whenever the group's selection changes after
' loading.
Imports DevExpress.XtraEditors

Public Class EP_3210

    Public Event ScoreChanged()

    Public Property EditValue As Integer
        Get
            Return RadioGroup1.EditValue
        End Get
        Set(ByVal value As Integer)
            RadioGroup1.EditValue = value
        End Set
    End Property

    Private Sub RadioGroup_EditValueChanged(sender As System.Object, e As System.EventArgs)
        RaiseEvent ScoreChanged()
    End Sub

    Private Sub EP_3210_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Attaching the handler in Load means values set before the control loads raise no
        ' ScoreChanged.
        AddHandler RadioGroup1.EditValueChanged, AddressOf RadioGroup_EditValueChanged
    End Sub
End Class
