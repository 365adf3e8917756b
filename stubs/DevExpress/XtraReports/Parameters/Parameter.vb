' Stand-in for DevExpress.XtraReports.Parameters: a report's named values.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraReports.Parameters
    Public Class Parameter
        Public Property Name As String
        Public Property Description As String
        Public Property Value As Object
        Public Property Type As Type = GetType(String)
        Public Property Visible As Boolean = True
    End Class

    Public Class ParameterCollection
        Inherits Collection(Of Parameter)

        Public Sub AddRange(ByVal items As Parameter())
            For Each p As Parameter In items
                Add(p)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
End Namespace
