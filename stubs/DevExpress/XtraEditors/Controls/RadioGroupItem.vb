' Stand-in for DevExpress.XtraEditors.Controls.RadioGroupItem: a value and the text shown for it in a RadioGroup.
Namespace DevExpress.XtraEditors.Controls
    Public Class RadioGroupItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String, ByVal enabled As Boolean)
            Me.New(value, description)
            Me.Enabled = enabled
        End Sub

        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
    End Class

    Public Class RadioGroupItemCollection
        Inherits DevExpress.Utils.NotificationCollection(Of RadioGroupItem)

        Public Overloads Sub AddRange(ByVal items As RadioGroupItem())
            MyBase.AddRange(items)
        End Sub
    End Class
End Namespace
