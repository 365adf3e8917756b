''' <summary>
''' Rating item type that BPRS casts to, then binds through RadioGroup1.
''' </summary>
Public Class rbBPRS

End Class
