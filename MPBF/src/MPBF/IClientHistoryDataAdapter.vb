' Declares Guid-keyed access to client-history rows with a client Guid filter. It has a settable
' Transaction but no IDataAdapter base.
Namespace MPBF

    Public Interface IClientHistoryDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ClientHistoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The client filter follows the usual order: a count needing no dataset, then a paged
        ''' fill, then an unpaged fill.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientGUID As Guid) As Integer
        ''' <summary>
        ''' Same arguments as Fill(dataSet, clientHistoryGUID) but a Boolean result, so it carries a
        ''' different name.
        ''' </summary>
        Function FillByClientHistoryGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientHistoryGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ClientHistoryDataSet) As Integer
        Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal clientHistoryGUID As Guid) As Integer
    End Interface

End Namespace
