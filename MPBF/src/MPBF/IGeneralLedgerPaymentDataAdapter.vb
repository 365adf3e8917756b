' Contract for general-ledger payment rows in GeneralLedgerPaymentDataSet. Besides whole, paged
' and single-GUID fetches, it filters by GLPaymentForGLGUID alone, by GLGUID alone, or by both
' together. Each filter has count, paged and plain fill forms, and Update takes any DataSet.
Namespace MPBF
    Public Interface IGeneralLedgerPaymentDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Filters on GLPaymentForGLGUID only.
        ''' </summary>
        Function GetRecordCountByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As Guid) As Integer
        Function FillPageByGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLPaymentForGLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLPaymentForGLGUID As Guid) As Integer
        ''' <summary>
        ''' Takes both GUIDs, with GLGUID first and GLPaymentForGLGUID second. Both are Guid, so
        ''' swapping the arguments still compiles.
        ''' </summary>
        Function GetRecordCountByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid) As Integer
        Function FillPageByGLGUIDGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByGLGUIDGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid) As Integer
        ''' <summary>
        ''' Filters on GLGUID only.
        ''' </summary>
        Function GetRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer
        Function FillPageByGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As Guid) As Integer
        ''' <summary>
        ''' Single-row fetch by payment GUID. It returns Boolean, while the Fill overload with the
        ''' same key returns Integer.
        ''' </summary>
        Function FillByGeneralLedgerPaymentGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal generalLedgerPaymentGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet) As Integer
        Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal generalLedgerPaymentGUID As Guid) As Integer
    End Interface

End Namespace
