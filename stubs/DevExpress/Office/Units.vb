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
    End Class
End Namespace
