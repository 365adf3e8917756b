' Referral report view contract that takes two referral tables and holds the report's start and
' end dates.
Imports vellaLix.MPBF

Public Interface IReferralReport

    WriteOnly Property ReferralList As DataTable
    WriteOnly Property ReferralList1 As DataTable

    Property StartDate As Date
    Property EndDate As Date


End Interface
