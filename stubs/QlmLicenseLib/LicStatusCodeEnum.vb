' Stand-in for the QLM licence client (QlmLicenseLib): a licence server that always refuses.
' The status flags the licence manager tests; the stand-in's status is always LIC_FLAG_NOLICENSE.
Namespace QlmLicenseLib
    <Flags>
    Public Enum LicStatusCodeEnum
        None = 0
        LIC_FLAG_NOLICENSE = 1
        LIC_FLAG_CORRUPT = 2
        LIC_FLAG_TERMINAL = 4
        LIC_FLAG_SERIAL = 8
        LIC_FLAG_CONCURRENT = 16
        LIC_FLAG_TIME_LIMITED = 32
        LIC_FLAG_TIME_OUT = 64
        LIC_FLAG_FULL = 128
    End Enum
End Namespace
