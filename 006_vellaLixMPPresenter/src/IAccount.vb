Imports DevExpress.Xpo
Imports vellaLix.Data


''' <summary>
''' Contract for the accounts screen, which holds an XPO collection of Account objects.
''' </summary>
Public Interface IAccount
    Property AccountList() As XPCollection(Of Account)
End Interface
