' Stand-in for DevExpress XPO: the direction of a sort.
Namespace DevExpress.Xpo.DB
    Public Enum SortingDirection
        Ascending
        Descending
    End Enum
End Namespace
