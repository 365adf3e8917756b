''' <summary>
''' Declares ATAPS_ICD as a public class with no members, holding no state or behavior.
''' </summary>
Public Class ATAPS_ICD

End Class
