''' <summary>
''' Wraps a radio group as a control that exposes an integer EditValue, using -1 for no selection,
''' and raises EditValueChanged whenever that value is set.
''' </summary>
Public Class ctl0123
    Public Event EditValueChanged()

    Private Sub rgrp0123_EditValueChanged(sender As Object, e As System.EventArgs) Handles rgrp0123.EditValueChanged
        If IsDBNull(rgrp0123.EditValue) Then
            EditValue = -1
        Else
            EditValue = CInt(rgrp0123.EditValue)
        End If
    End Sub

    Dim _editValue As Integer
    Public Property EditValue() As Integer
        Get
            Return _editValue
        End Get
        Set(ByVal value As Integer)
            ' Detaching the handler while the value is pushed into the radio group stops that
            ' assignment from re-entering this setter.
            RemoveHandler rgrp0123.EditValueChanged, AddressOf rgrp0123_EditValueChanged
            _editValue = value
            Me.rgrp0123.EditValue = _editValue
            RaiseEvent EditValueChanged()
            AddHandler rgrp0123.EditValueChanged, AddressOf rgrp0123_EditValueChanged
        End Set
    End Property

    Private Sub rgrp0123_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rgrp0123.KeyDown
        ' Delete clears the selection. The resulting change reaches EditValue as -1.
        If e.KeyCode = Keys.Delete Then
            rgrp0123.EditValue = -1
        End If
    End Sub
End Class
