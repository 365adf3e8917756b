' Stand-in for DevExpress.LookAndFeel: the look-and-feel settings are plain properties; nothing is painted from them.
Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property SkinName As String = ""

        Public Sub SetSkinStyle(ByVal skinName As String)
            Me.SkinName = skinName
            Style = LookAndFeelStyle.Skin
        End Sub
    End Class
End Namespace
