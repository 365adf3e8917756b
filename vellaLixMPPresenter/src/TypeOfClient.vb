''' <summary>
''' The client entry types (the ClientEntryType table) that the client lists are filled by.
''' </summary>
Public Enum TypeOfClient
    Client = ApplicationEnums.ClientType.Client
End Enum
