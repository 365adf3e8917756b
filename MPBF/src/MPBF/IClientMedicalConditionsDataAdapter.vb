' Declares access to client medical-condition rows, one per Guid, filterable by client Guid and by
' medical-condition Guid. It extends IDataAdapter but has no Transaction property, so code holding
' only this interface cannot place it in a shared IDbTransaction.
Namespace MPBF

    Public Interface IClientMedicalConditionsDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Each of the two filters is a trio: a count taking only the key, a paged fill with
        ''' startRow and maxRows after the key, and an unpaged fill.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientGUID As Guid) As Integer
        Function GetRecordCountByMedicalConditionGUID(ByVal medicalConditionGUID As Guid) As Integer
        Function FillPageByMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal medicalConditionGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal medicalConditionGUID As Guid) As Integer
        ''' <summary>
        ''' Returns Boolean for the same arguments that Fill(dataSet, clientMedicalConditionGUID)
        ''' takes; VB allows that only under a distinct name.
        ''' </summary>
        Function FillByClientMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientMedicalConditionGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet) As Integer
        Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientMedicalConditionGUID As Guid) As Integer
    End Interface

End Namespace
