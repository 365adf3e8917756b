' Declares access to client entry types by Integer key: whole, paged and one-row fills, a row
' count and Update. It has neither a Transaction property nor an IDataAdapter base.
Namespace MPBF

    Public Interface IClientEntryTypeDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ClientEntryTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByClientEntryTypeID(ByVal dataSet As ClientEntryTypeDataSet, ByVal clientEntryTypeID As Integer) As Boolean
        Function Fill(ByVal dataSet As ClientEntryTypeDataSet) As Integer
        Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal clientEntryTypeID As Integer) As Integer
    End Interface

End Namespace
