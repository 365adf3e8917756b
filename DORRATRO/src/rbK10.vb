''' <summary>
''' Forwards each edit of rgrpK10 to listeners as ScoreChanged, an event that carries no values.
''' </summary>
Public Class rbK10
    Public Event ScoreChanged()

    Private Sub rgrpK10_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ScoreChanged()
    End Sub

    Private Sub rbHONOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Attached during Load, so edits made before loading raise no event.
        AddHandler rgrpK10.EditValueChanged, AddressOf rgrpK10_EditValueChanged
    End Sub
End Class
