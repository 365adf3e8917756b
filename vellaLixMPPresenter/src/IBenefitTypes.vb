' Declares a benefit-type dataset and a per-Guid check before deleting.
Imports vellaLix.MPBF

Public Interface IBenefitTypes
    Property BenefitTypesList() As BenefitTypeDataSet
    Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean

End Interface
