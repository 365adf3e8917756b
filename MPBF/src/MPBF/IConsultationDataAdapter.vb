' Declares access to consultation rows, one per Guid, with a filter by appointment Guid. It
' extends IDataAdapter but declares no Transaction property.
Namespace MPBF

    Public Interface IConsultationDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ConsultationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The appointment filter offers a count with no dataset argument, a paged fill and an
        ''' unpaged fill.
        ''' </summary>
        Function GetRecordCountByAppointmentGUID(ByVal appointmentGUID As Guid) As Integer
        Function FillPageByAppointmentGUID(ByVal dataSet As ConsultationDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAppointmentGUID(ByVal dataSet As ConsultationDataSet, ByVal appointmentGUID As Guid) As Integer
        ''' <summary>
        ''' The Boolean result on the same arguments as Fill(dataSet, consultationGUID) forces a
        ''' separate name in VB.
        ''' </summary>
        Function FillByConsultationGUID(ByVal dataSet As ConsultationDataSet, ByVal consultationGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ConsultationDataSet) As Integer
        Function Fill(ByVal dataSet As ConsultationDataSet, ByVal consultationGUID As Guid) As Integer
    End Interface

End Namespace
