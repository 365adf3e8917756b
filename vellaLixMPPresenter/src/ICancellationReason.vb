' Declares one cancellation-reason dataset property, readable and settable.
Imports vellaLix.MPBF

Public Interface ICancellationReason
    Property CancelReasonList() As CancellationReasonDataSet

End Interface
