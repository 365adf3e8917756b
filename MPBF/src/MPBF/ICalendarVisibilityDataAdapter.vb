' Declares calendar-visibility data access, one row per Guid key, with two Integer filters: user
' and practitioner. It extends IDataAdapter and exposes a settable Transaction, so fills and
' updates can share a caller's IDbTransaction.
Namespace MPBF

    Public Interface ICalendarVisibilityDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As CalendarVisibilityDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Both filters take Integer keys and use the count, paged fill, full fill trio; only the
        ''' paged form adds startRow and maxRows.
        ''' </summary>
        Function GetRecordCountByUserID(ByVal userID As Integer) As Integer
        Function FillPageByUserID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByUserID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userID As Integer) As Integer
        Function GetRecordCountByPractitionerID(ByVal practitionerID As Integer) As Integer
        Function FillPageByPractitionerID(ByVal dataSet As CalendarVisibilityDataSet, ByVal practitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByPractitionerID(ByVal dataSet As CalendarVisibilityDataSet, ByVal practitionerID As Integer) As Integer
        ''' <summary>
        ''' Shares its parameter list with Fill(dataSet, userCalendarViewGUID) and differs only by
        ''' returning Boolean, hence the distinct name.
        ''' </summary>
        Function FillByUserCalendarViewGUID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userCalendarViewGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As CalendarVisibilityDataSet) As Integer
        Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal userCalendarViewGUID As Guid) As Integer
    End Interface

End Namespace
