' Stand-in for DevExpress.XtraRichEdit.API.Native shapes: a floating text box holding a document of its own.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraRichEdit.API.Native
    Public Class ShapeTextBox
        Public ReadOnly Property Document As New Document()
    End Class

    Public Class ShapeLine
        Public Property Color As System.Drawing.Color
        Public Property Thickness As Single
    End Class

    Public Class Shape
        Public Property Name As String
        Public ReadOnly Property TextBox As New ShapeTextBox()
        Public ReadOnly Property Line As New ShapeLine()
        Public Property Size As System.Drawing.SizeF
        Public Property Offset As System.Drawing.PointF
        Friend Property Anchor As DocumentPosition
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)
    End Class
End Namespace
