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
        ' The look and feel that controls without their own follow.
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel

        Public Property ParentLookAndFeel As UserLookAndFeel
        ''' <summary>
        ''' Setting a style here raises no StyleChanged event, unlike DevExpress, whose
        ''' look-and-feel objects notify the controls that follow them.
        ''' </summary>
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property SkinName As String = ""

        Public Sub SetStyle3D()
            Style = LookAndFeelStyle.Style3D
            UseDefaultLookAndFeel = False
        End Sub

        Public Sub SetSkinStyle(ByVal skinName As String)
            Me.SkinName = skinName
            Style = LookAndFeelStyle.Skin
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace
