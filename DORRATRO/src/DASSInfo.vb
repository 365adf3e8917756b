''' <summary>
''' Closes itself when SimpleButton1 is clicked; nothing else is defined here.
''' </summary>
Public Class DASSInfo

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub
End Class
