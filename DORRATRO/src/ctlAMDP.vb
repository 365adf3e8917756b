''' <summary>
''' Wraps the rgrpAMDP editor as a string value with a single change event. User edits and
''' assignments to EditValue both pass through EditValue, which keeps its own copy, updates the
''' editor and raises EditValueChanged.
''' </summary>
Public Class ctlAMDP
    Public Event EditValueChanged()

    Public Property Value() As String
        Get
            Value = rgrpAMDP.EditValue
        End Get
        Set(ByVal Value As String)
            ' Writes the editor directly; EditValueChanged follows only if the editor reports the
            ' change back through rgrpAMDP_EditValueChanged.
            rgrpAMDP.EditValue = Value
        End Set
    End Property

    Private Sub rgrpAMDP_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgrpAMDP.EditValueChanged
        EditValue = rgrpAMDP.EditValue
    End Sub

    Private _editValue As String

    Public Property EditValue() As String
        Get
            EditValue = _editValue
        End Get
        Set(ByVal value As String)
            ' Detached while the value is pushed into the editor, so the editor's own change event
            ' cannot re-enter this setter.
            RemoveHandler rgrpAMDP.EditValueChanged, AddressOf rgrpAMDP_EditValueChanged
            _editValue = value
            rgrpAMDP.EditValue = _editValue
            RaiseEvent EditValueChanged()
            AddHandler rgrpAMDP.EditValueChanged, AddressOf rgrpAMDP_EditValueChanged
        End Set
    End Property


    Private Sub rgrpAMDP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rgrpAMDP.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete clears the value to an empty string and raises EditValueChanged.
            EditValue = ""
        End If
    End Sub
End Class
