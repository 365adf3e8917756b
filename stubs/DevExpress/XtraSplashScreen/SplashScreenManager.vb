' Stand-in for DevExpress.XtraSplashScreen.SplashScreenManager: the program only closes a wait form when one is shown,
' and none is shown here, so Default stays Nothing.
Namespace DevExpress.XtraSplashScreen
    Public Class SplashScreenManager
        Private _form As System.Windows.Forms.Form

        ' The manager of the wait form now shown (Nothing when none is shown).
        Public Shared Property [Default] As SplashScreenManager

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso _form.Visible
            End Get
        End Property

        Public Shared Sub CloseForm(ByVal throwExceptionIfAlreadyClosed As Boolean)
            If [Default] Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("No splash form is shown.")
                Return
            End If
            [Default]._form.Close()
            [Default] = Nothing
        End Sub
    End Class
End Namespace
