' Stand-in for DevExpress.Utils.Guard: argument checks.
Namespace DevExpress.Utils
    Public NotInheritable Class Guard
        Private Sub New()
        End Sub

        Public Shared Sub ArgumentNotNull(ByVal value As Object, ByVal name As String)
            If value Is Nothing Then Throw New ArgumentNullException(name)
        End Sub
    End Class
End Namespace
