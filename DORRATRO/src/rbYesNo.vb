''' <summary>
''' Declares the class with no members, properties or behavior of its own.
''' </summary>
Public Class rbYesNo

End Class
