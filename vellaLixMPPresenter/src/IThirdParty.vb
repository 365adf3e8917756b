''' <summary>
''' Exposes one readable, assignable client details data set as the third-party list.
''' </summary>
Public Interface IThirdParty
    Property ThirdPartyList As MPBF.ClientDetailsDataSet
End Interface
