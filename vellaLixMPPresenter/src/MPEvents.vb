''' <summary>
''' The actions that the main window checks a user's permission for by name. Each is a PermissionID
''' (the Permissions table), numbered beside the ones the main window names by number (1000-1029);
''' a user with no row for one is permitted.
''' </summary>
Public Class MPEvents

    Public Enum EventIDs
        Get_OutstandingInvoices = 1008
        Get_PaymentSummary = 1009
        Get_ReferralReport = 1010
        Get_TransactionSummary = 1011
        GetExpenses = 1016
    End Enum

End Class
