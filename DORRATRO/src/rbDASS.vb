''' <summary>
''' When loaded, it subscribes to RadioGroup1's EditValueChanged so each selection change raises the
''' argument-free ScoreChanged event; changes made before load raise nothing.
''' </summary>
Public Class rbDASS

    Public Event ScoreChanged()

    Private Sub rgrpDASS_EditValueChanged(sender As Object, e As EventArgs)
        RaiseEvent ScoreChanged()
    End Sub

    Private Sub rbHONOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler RadioGroup1.EditValueChanged, AddressOf rgrpDASS_EditValueChanged
    End Sub

End Class
