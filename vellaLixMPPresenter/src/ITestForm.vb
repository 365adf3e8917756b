' Exposes a collection of event records that callers can read and assign.
Imports vellaLix
Public Interface ITestForm
    Property GEventsList As DevExpress.Xpo.XPCollection(Of Data.GEvent)
End Interface
