' Exposes a collection of title records that callers can read and assign.
Imports DevExpress.Xpo
Imports vellaLix

Public Interface ITitles
    Property TitlesList As XPCollection(Of Data.Titles)

End Interface
