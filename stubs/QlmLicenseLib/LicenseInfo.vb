' Stand-in for the QLM licence client (QlmLicenseLib): what a server answer carries; a refusal carries no keys.
Namespace QlmLicenseLib
    Public Interface ILicenseInfo
        Property ComputerKey As String
        Property ActivationKey As String
    End Interface

    Public Class LicenseInfo
        Implements ILicenseInfo

        Public Property ComputerKey As String = "" Implements ILicenseInfo.ComputerKey
        Public Property ActivationKey As String = "" Implements ILicenseInfo.ActivationKey
    End Class
End Namespace
