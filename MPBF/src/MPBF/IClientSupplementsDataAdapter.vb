' Declares access to client supplement rows, one per Guid, filterable by client Guid and
' supplement Guid. It has neither a Transaction property nor an IDataAdapter base, so it cannot be
' passed where an IDataAdapter is expected.
Namespace MPBF

    Public Interface IClientSupplementsDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ClientSupplementsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Each filter is a count taking only the key, a paged fill with the key before startRow
        ''' and maxRows, and an unpaged fill.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientGUID As Guid) As Integer
        Function GetRecordCountBySupplementGUID(ByVal supplementGUID As Guid) As Integer
        Function FillPageBySupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal supplementGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillBySupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal supplementGUID As Guid) As Integer
        ''' <summary>
        ''' Same parameters as Fill(dataSet, clientSupplementGUID) with a Boolean result, hence its
        ''' own name.
        ''' </summary>
        Function FillByClientSupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientSupplementGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ClientSupplementsDataSet) As Integer
        Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal clientSupplementGUID As Guid) As Integer
    End Interface

End Namespace
