Module PaymentHelper
    'this will return the value for getNextPaymentID depending on whether or not the payment numbering per location is flagged.
    'the calling routine will need to parse the correct method to use.

    Public Function GetNextPaymentID(ByRef InvDA As MPBF.IGeneralLedgerDataAdapter1, Optional ByVal LocationID As Integer = -1) As Integer
        ' -1, the default, means one number sequence shared by all locations. Any other value
        ' is passed on as the location ID.
        Select Case LocationID
            Case -1
                Return InvDA.GetNextPaymentID()
            Case Else
                Return InvDA.GetNextPaymentIDByLocationID(LocationID)
        End Select

    End Function

End Module
