' Contract for next-ID rows in GeneralLedgerNextIDDataSet, each identified by a GUID. Rows can be
' filtered by integer transaction type ID alone or together with location ID. They can be fetched
' whole, paged or singly, with Update and a Transaction property.
Namespace MPBF
    Public Interface IGeneralLedgerNextIDDataAdapter
        Inherits System.Data.IDataAdapter
        ''' <summary>
        ''' A settable IDbTransaction lets the caller hand the adapter a transaction it has opened.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The two-key variants need both transaction type ID and location ID. The count, paged
        ''' fill and plain fill take them in the same order, type first.
        ''' </summary>
        Function GetRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As Integer
        Function FillPageByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As Integer
        ''' <summary>
        ''' The single-key variants take only the transaction type ID, so their signatures carry no
        ''' location restriction.
        ''' </summary>
        Function GetRecordCountByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As Integer) As Integer
        Function FillPageByGLNextIDTransactionTypeID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByGLNextIDTransactionTypeID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer) As Integer
        ''' <summary>
        ''' Fetches by the GUID key and returns Boolean, unlike the Fill overload with the same
        ''' GUID, which returns an Integer.
        ''' </summary>
        Function FillByPKGLNextID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal pKGLNextID As Guid) As Boolean
        Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet) As Integer
        Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal pKGLNextID As Guid) As Integer
    End Interface

End Namespace
