' Declares an XPO expense-category collection and a Guid deletion check.
Imports vellaLix.Data
Imports DevExpress.Xpo
Public Interface ICategoryExpenses
    Property CategoryExpensesList() As XPCollection(Of CategoryExpenses)
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
End Interface
