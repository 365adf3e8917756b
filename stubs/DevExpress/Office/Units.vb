' Stand-in for DevExpress.Office: the document unit and unit conversions (a document unit is 1/300 inch).
Namespace DevExpress.Office
    Public Enum DocumentUnit
        Document
        Inch
        Millimeter
        Centimeter
        Point
    End Enum
End Namespace

Namespace DevExpress.Office.Utils
    Public NotInheritable Class Units
        Private Sub New()
        End Sub

        Public Shared Function InchesToDocumentsF(ByVal value As Single) As Single
            Return value * 300.0F
        End Function

        Public Shared Function DocumentsToInchesF(ByVal value As Single) As Single
            Return value / 300.0F
        End Function

        Public Shared Function CentimetersToDocumentsF(ByVal value As Single) As Single
            Return value * 300.0F / 2.54F
        End Function

        Public Shared Function PointsToDocumentsF(ByVal value As Single) As Single
            Return value * 300.0F / 72.0F
        End Function

        Public Shared Function MillimetersToDocumentsF(ByVal value As Single) As Single
            Return value * 300.0F / 25.4F
        End Function

        Public Shared Function PixelsToDocuments(ByVal value As System.Drawing.Point, ByVal dpiX As Single, ByVal dpiY As Single) As System.Drawing.Point
            Return New System.Drawing.Point(CInt(value.X * 300.0F / dpiX), CInt(value.Y * 300.0F / dpiY))
        End Function

        Public Shared Function DocumentsToPixels(ByVal value As System.Drawing.Rectangle, ByVal dpiX As Single, ByVal dpiY As Single) As System.Drawing.Rectangle
            Return New System.Drawing.Rectangle(CInt(value.X * dpiX / 300.0F), CInt(value.Y * dpiY / 300.0F), CInt(value.Width * dpiX / 300.0F), CInt(value.Height * dpiY / 300.0F))
        End Function
    End Class
End Namespace
