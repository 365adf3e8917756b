''' <summary>
''' When loaded, it attaches a handler to RadioGroup1.EditValueChanged that re-raises each selection
''' change as ScoreChanged, which carries no value, so listeners must read the selection themselves.
''' </summary>
Public Class rbDASS21

    Public Event ScoreChanged()

    Private Sub rgrpDASS_EditValueChanged(sender As Object, e As EventArgs)
        RaiseEvent ScoreChanged()
    End Sub

    Private Sub rbHONOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler RadioGroup1.EditValueChanged, AddressOf rgrpDASS_EditValueChanged
    End Sub
End Class
