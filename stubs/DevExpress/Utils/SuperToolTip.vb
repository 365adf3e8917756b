' Stand-in for DevExpress.Utils super tool tips: they hold their items; SimpleButton shows their text as a plain tool tip.
Imports System.Collections.ObjectModel

Namespace DevExpress.Utils
    Public Class BaseToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
        Public Property Image As System.Drawing.Image
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipTitleItem
        Inherits BaseToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New Collection(Of BaseToolTipItem)
        Public Property AllowHtmlText As DefaultBoolean
        Public Property MaxWidth As Integer

        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text))
        End Function
    End Class
End Namespace
