''' <summary>
''' Keeps an integer choice in step with a radio group and raises EditValueChanged each time it is
''' set, whether by code, by the group or by pressing Delete, which stores -1.
''' </summary>
Public Class ctlPlusMinus
    Public Event EditValueChanged()
    Private _editValue As Integer

    Property EditValue As Integer
        Get
            Return _editValue
        End Get
        Set(value As Integer)
            ' Detaching the group's handler while pushing the value in stops that change from
            ' re-entering this setter.
            RemoveHandler rgrpPlusMinus.EditValueChanged, AddressOf rgrpPlusMinus_EditValueChanged
            _editValue = value
            rgrpPlusMinus.EditValue = _editValue
            RaiseEvent EditValueChanged()
            AddHandler rgrpPlusMinus.EditValueChanged, AddressOf rgrpPlusMinus_EditValueChanged
        End Set
    End Property

    Private Sub rgrpPlusMinus_EditValueChanged(sender As Object, e As EventArgs) Handles rgrpPlusMinus.EditValueChanged
        EditValue = CInt(rgrpPlusMinus.EditValue)
    End Sub

    Private Sub rgrpPlusMinus_KeyDown(sender As Object, e As KeyEventArgs) Handles rgrpPlusMinus.KeyDown
        If e.KeyCode = Keys.Delete Then
            EditValue = -1
        End If
    End Sub

End Class
