' Declares the account screen contract: an XPO Account collection plus add, save, cancel, export,
' print and deletion-check operations.
Imports DevExpress.Xpo
Imports vellaLix.Data


Public Interface IAccount
    Property AccountList() As XPCollection(Of Account)
    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
End Interface
