' Declares access to client medication rows, one per Guid, with filters by client Guid and
' medication Guid. It extends IDataAdapter yet declares no Transaction, so a shared IDbTransaction
' cannot be assigned through this interface.
Namespace MPBF

    Public Interface IClientMedicationsDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ClientMedicationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Both filters use the count, paged fill, full fill pattern; the count needs no
        ''' ClientMedicationsDataSet.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientGUID As Guid) As Integer
        Function GetRecordCountByMedicationGUID(ByVal medicationGUID As Guid) As Integer
        Function FillPageByMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal medicationGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal medicationGUID As Guid) As Integer
        ''' <summary>
        ''' Boolean twin of Fill(dataSet, clientMedicationGUID); overloads cannot differ by return
        ''' type alone, so the names differ.
        ''' </summary>
        Function FillByClientMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientMedicationGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ClientMedicationsDataSet) As Integer
        Function Fill(ByVal dataSet As ClientMedicationsDataSet, ByVal clientMedicationGUID As Guid) As Integer
    End Interface

End Namespace
