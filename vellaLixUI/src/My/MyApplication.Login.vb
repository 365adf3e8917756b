' The start's login step (My.Application, see MyApplication.vb): the login form, and the user it lets
' in, for every screen.
Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The login: the user who logged in, with their rights and details, for every screen.
        ''' Startup calls it after the data settings; False (the login cancelled) ends the start.
        ''' </summary>
        Friend Shared Function LogIn() As Boolean
            Using form As New LoginForm
                If form.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
                UserID = form.UserID
                UserName = form.Username
                IsAdmin = form.IsAdmin
                AccessLevel = form.AccessLevel
                UserDetails = form.UserSelected
            End Using
            Return True
        End Function

    End Class

End Namespace
