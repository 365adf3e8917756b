''' <summary>
''' Declares the class here without adding any members or behaviour.
''' </summary>
Public Class ATAPS_Medications
End Class
