' Declares access to client food-analysis rows, one per Guid, with filters by Integer
' serve-frequency and serve-size keys and by appointment Guid. It extends IDataAdapter and has a
' settable Transaction, so implementers supply the standard adapter members as well, and callers
' can run fills and updates inside an IDbTransaction they hold.
Namespace MPBF

    Public Interface IClientFoodAnalysisDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The two Integer-keyed filters each come as a count taking only the key, a paged fill
        ''' with the key before startRow and maxRows, and an unpaged fill.
        ''' </summary>
        Function GetRecordCountByServeFrequencyID(ByVal serveFrequencyID As Integer) As Integer
        Function FillPageByServeFrequencyID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveFrequencyID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByServeFrequencyID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveFrequencyID As Integer) As Integer
        Function GetRecordCountByServeSizeID(ByVal serveSizeID As Integer) As Integer
        Function FillPageByServeSizeID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveSizeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByServeSizeID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveSizeID As Integer) As Integer
        ''' <summary>
        ''' The appointment filter uses a Guid key but keeps the same three-member shape.
        ''' </summary>
        Function GetRecordCountByAppointmentGUID(ByVal appointmentGUID As Guid) As Integer
        Function FillPageByAppointmentGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAppointmentGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal appointmentGUID As Guid) As Integer
        ''' <summary>
        ''' Boolean form sharing the argument list of Fill(dataSet, clientFoodAnalysisGUID); it
        ''' needs its own name since VB overloads cannot differ by return type alone.
        ''' </summary>
        Function FillByClientFoodAnalysisGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal clientFoodAnalysisGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet) As Integer
        Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal clientFoodAnalysisGUID As Guid) As Integer
    End Interface

End Namespace
