' Stand-in for the QLM licence client (QlmLicenseLib): a licence server that always refuses.
Namespace QlmLicenseLib
    Public Enum LicStatusCodeEnum
        None = 0
    End Enum
End Namespace
