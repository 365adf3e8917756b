''' <summary>
''' Wraps one HoNOS rating group and raises ScoreChanged on each edit-value change, once its handler
''' is attached during Load.
''' </summary>
Public Class rbHONOS

    Public Event ScoreChanged()

    Private Sub rgrpHONOS_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent ScoreChanged()
    End Sub

    Private Sub rbHONOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler rgrpHONOS.EditValueChanged, AddressOf rgrpHONOS_EditValueChanged
    End Sub
End Class
