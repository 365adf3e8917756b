''' <summary>
''' Declares the class with an empty body, adding no members here.
''' </summary>
Public Class ATAPS_StrategiesProvided

End Class
