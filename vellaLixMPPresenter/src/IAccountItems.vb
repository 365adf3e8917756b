' Declares a write-only slot for handing a screen account-item data.
Imports vellaLix.MPBF
Public Interface IAccountItems
    WriteOnly Property AccountItemsList() As dpAccountItemsDataSet
End Interface
