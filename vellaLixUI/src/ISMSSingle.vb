' Single-SMS view contract that receives client and mobile-number lists and holds the chosen
' client, country, number and message text.
Imports vellaLix.MPBF


Public Interface ISMSSingle


    WriteOnly Property ClientList As dpClientListDataSet
    Property ClientGUID As Guid
    Property CountryID As String
    Property MobileNumber As String
    WriteOnly Property MobileNumberList() As ArrayList
    Property Message As String

End Interface
