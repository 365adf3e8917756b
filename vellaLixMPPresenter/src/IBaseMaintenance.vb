''' <summary>
''' Declares an auto-filter toggle and two ways to show records tied to one maintenance-table row,
''' each overloaded for Integer or Guid record IDs. The optional SecondTableToCheck flag defaults to
''' False, so callers that omit it pass False.
''' </summary>
Public Interface IBaseMaintenance
    Property ShowAutoFilterRow() As Boolean

    Sub ShowDeletionRelatedRecords(ByVal Table As ApplicationEnums.MaintenanceTables, ByVal RecordID As System.Guid, ByVal RecordName As String, Optional ByVal SecondTableToCheck As Boolean = False)
    Sub ShowDeletionRelatedRecords(ByVal Table As ApplicationEnums.MaintenanceTables, ByVal RecordID As Integer, ByVal RecordName As String, Optional ByVal SecondTableToCheck As Boolean = False)
    Sub ShowRelatedRecords(ByVal Table As ApplicationEnums.MaintenanceTables, ByVal RecordID As Integer, ByVal RecordName As String, Optional ByVal SecondTableToCheck As Boolean = False)
    Sub ShowRelatedRecords(ByVal Table As ApplicationEnums.MaintenanceTables, ByVal RecordID As System.Guid, ByVal RecordName As String, Optional ByVal SecondTableToCheck As Boolean = False)

End Interface
