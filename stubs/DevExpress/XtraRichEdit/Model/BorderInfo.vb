' Stand-in for DevExpress.XtraRichEdit.Model: the table border that the border line style item holds
' as its value.
Namespace DevExpress.XtraRichEdit.Model
    Public Enum BorderLineStyle
        None
        [Single]
    End Enum

    Public Class BorderInfo
        Public Property Color As System.Drawing.Color
        Public Property Frame As Boolean
        Public Property Offset As Integer
        Public Property Shadow As Boolean
        Public Property Style As BorderLineStyle
        Public Property Width As Integer
    End Class
End Namespace
