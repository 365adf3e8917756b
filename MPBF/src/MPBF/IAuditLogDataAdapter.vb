' Declares audit-log data access. It filters by an Integer user key and a Guid client key, each as
' a count, a page and a full fill, and looks up one entry by a Guid audit id. It extends
' IDataAdapter yet has no Transaction property, so code holding only this interface cannot assign
' it an IDbTransaction.
Namespace MPBF

    Public Interface IAuditLogDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AuditLogDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The user filter takes an Integer while the client filter below takes a Guid; both follow
        ''' the same count, page, full fill order.
        ''' </summary>
        Function GetRecordCountByAuditUserID(ByVal auditUserID As Integer) As Integer
        Function FillPageByAuditUserID(ByVal dataSet As AuditLogDataSet, ByVal auditUserID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAuditUserID(ByVal dataSet As AuditLogDataSet, ByVal auditUserID As Integer) As Integer
        Function GetRecordCountByAuditClientGUID(ByVal auditClientGUID As Guid) As Integer
        Function FillPageByAuditClientGUID(ByVal dataSet As AuditLogDataSet, ByVal auditClientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAuditClientGUID(ByVal dataSet As AuditLogDataSet, ByVal auditClientGUID As Guid) As Integer
        ''' <summary>
        ''' auditID is a Guid despite the ID suffix; the Boolean form needs its own name because VB
        ''' cannot overload Fill by return type alone.
        ''' </summary>
        Function FillByAuditID(ByVal dataSet As AuditLogDataSet, ByVal auditID As Guid) As Boolean
        Function Fill(ByVal dataSet As AuditLogDataSet) As Integer
        Function Fill(ByVal dataSet As AuditLogDataSet, ByVal auditID As Guid) As Integer
    End Interface

End Namespace
