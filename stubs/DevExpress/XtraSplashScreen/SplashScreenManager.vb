' Stand-in for DevExpress.XtraSplashScreen.SplashScreenManager: shows a wait or splash form and closes it again.
Imports System.Windows.Forms

Namespace DevExpress.XtraSplashScreen
    Public Class SplashScreenManager
        Private _form As Form

        ' The manager of the form now shown (Nothing when none was shown).
        Public Shared Property [Default] As SplashScreenManager

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso _form.Visible
            End Get
        End Property

        Public Shared Sub ShowForm(ByVal formType As Type)
            CloseForm(False)
            [Default] = New SplashScreenManager With {._form = CType(Activator.CreateInstance(formType), Form)}
            [Default]._form.Show()
        End Sub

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
