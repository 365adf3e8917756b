''' <summary>
''' Exposes a payment type list plus grid actions: add, apply, cancel, delete, export, print,
''' related records and a check for pending changes.
''' </summary>
Public Interface IpaymentTypes
    Property paymentTypesList As MPBF.PaymentTypesDataSet

    Sub AddNew()
    Sub ApplyChanges()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Sub DeleteRecord()
    Function HasChanges() As Boolean
    Sub ShowRelatedRecords()
End Interface
