' Stand-in for DevExpress.Data: the enums and event arguments the program names.
Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        DateTime
        [String]
        [Boolean]
        [Object]
    End Enum

    Public Enum CacheRowValuesMode
        CacheAll
        Disabled
    End Enum

    ''' <summary>
    ''' Empty here; the DevExpress arguments carry the change's Action and ControllerRow.
    ''' </summary>
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace
