''' <summary>
''' The class body is empty, so it declares no fields, properties or methods.
''' </summary>
Public Class ATAPS_CBT

End Class
