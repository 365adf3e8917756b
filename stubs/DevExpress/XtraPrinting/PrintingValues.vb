' Stand-in for DevExpress.XtraPrinting's layout values (a printing renderer is not rebuilt): the padding, text alignment,
' image sizing and shape a report designer gives its controls, kept as plain values; and the options of an Excel export.
Namespace DevExpress.XtraPrinting
    Public Structure PaddingInfo
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer, ByVal dpi As Single)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
            Me.Dpi = dpi
        End Sub

        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property Dpi As Single
    End Structure

    Public Enum TextAlignment
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
    End Enum

    Public Enum ImageSizeMode
        Normal
        StretchImage
        AutoSize
        CenterImage
        ZoomImage
    End Enum

    Public Enum TextExportMode
        Value
        Text
    End Enum

    Public Class XlsxExportOptions
        Public Property SheetName As String
        Public Property TextExportMode As TextExportMode
    End Class
End Namespace

Namespace DevExpress.XtraPrinting.Shape
    Public Class ShapeRectangle
    End Class
End Namespace
