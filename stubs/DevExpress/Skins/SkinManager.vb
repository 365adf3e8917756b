' Stand-in for DevExpress.Skins: skins are plain settings; nothing is painted from them.
Namespace DevExpress.Skins
    Public Class SkinPaddingEdges
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    Public Class SkinContainer
        Public Property SkinName As String = ""
    End Class

    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager

        ' The skins that can be chosen (none: nothing is painted from skins here).
        Public ReadOnly Property Skins As New List(Of SkinContainer)

        Public Shared Sub DisableMdiFormSkins()
        End Sub

        Public Shared Sub EnableFormSkins()
        End Sub

        Public Shared Sub DisableFormSkins()
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    ' The extra skins, registered with the skin manager (none: nothing is painted from skins here).
    Public Class BonusSkins
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace
