''' <summary>
''' Enumerations that the report presenters share.
''' </summary>
Public Class CommonEnumerations

    ''' <summary>
    ''' The referrer revenue report: every referral, the medical referrers' ones, or the clients'.
    ''' </summary>
    Public Enum ReferralValueReportType
        All
        Medical
        Clients
    End Enum

End Class
