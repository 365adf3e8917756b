' Stand-in for Enterprise Library PolicyInjection: Create really creates the object it is asked for.
Namespace Microsoft.Practices.EnterpriseLibrary.PolicyInjection
    Public NotInheritable Class PolicyInjection
        Private Sub New()
        End Sub

        Public Shared Function Create(Of TObject As New, TInterface)() As TInterface
            Return CType(CObj(New TObject()), TInterface)
        End Function
    End Class
End Namespace
