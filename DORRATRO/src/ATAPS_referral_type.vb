''' <summary>
''' Declares the class here without adding any members or behaviour.
''' </summary>
Public Class ATAPS_referral_type

End Class
