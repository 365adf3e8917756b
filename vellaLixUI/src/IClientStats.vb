''' <summary>
''' Report view contract that receives report data and exposes the chosen filter value and type.
''' </summary>
Public Interface IClientStats
    WriteOnly Property reportdata As DataSet
    ReadOnly Property filtervalue As Integer
    ReadOnly Property filtertype As String
End Interface
