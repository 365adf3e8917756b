' Declares the client data contract, the widest here. It offers whole and paged fills, counts and
' fills by thirteen separate keys (three Integer, eight Guid, two String), lookup of one client by
' Guid, Update for changed rows, and a settable Transaction. Every filter has the same shape: a
' count taking only the key, a paged fill taking the key then startRow and maxRows, and an unpaged
' fill.
Namespace MPBF

    ''' <summary>
    ''' Extends IDataAdapter, so an implementer must also provide TableMappings, FillSchema,
    ''' GetFillParameters, MissingMappingAction and MissingSchemaAction.
    ''' </summary>
    Public Interface IClientDataAdapter
        Inherits System.Data.IDataAdapter
        ''' <summary>
        ''' Read-write, so a caller can hand in an IDbTransaction it already opened and run this
        ''' adapter's work inside it.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
        ''' <summary>
        ''' Takes the general DataSet rather than ClientDataSet, matching the IDataAdapter.Update
        ''' signature.
        ''' </summary>
        Function Update(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The unfiltered count takes no dataset, so it can be called before any ClientDataSet
        ''' exists.
        ''' </summary>
        Function GetRecordCount() As Integer
        ''' <summary>
        ''' startRow and maxRows are plain Integers with no range set here; how zero, negative or
        ''' past-the-end values behave is up to each implementation.
        ''' </summary>
        Function FillPage(ByVal dataSet As ClientDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Same signature as IDataAdapter.Fill; a variable declared As DataSet binds here, while
        ''' one declared As ClientDataSet binds to the typed overload below.
        ''' </summary>
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The Integer-keyed filters are listed first: last-updated-by, created-by and entry type.
        ''' </summary>
        Function GetRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer
        Function FillPageByClientLastUpdatedBy(ByVal dataSet As ClientDataSet, ByVal clientLastUpdatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientLastUpdatedBy(ByVal dataSet As ClientDataSet, ByVal clientLastUpdatedBy As Integer) As Integer
        Function GetRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer
        Function FillPageByClientCreatedBy(ByVal dataSet As ClientDataSet, ByVal clientCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientCreatedBy(ByVal dataSet As ClientDataSet, ByVal clientCreatedBy As Integer) As Integer
        Function GetRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer
        Function FillPageByClientEntryTypeID(ByVal dataSet As ClientDataSet, ByVal clientEntryTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientEntryTypeID(ByVal dataSet As ClientDataSet, ByVal clientEntryTypeID As Integer) As Integer
        ''' <summary>
        ''' Guid-keyed filters start here. Adding a new filter means declaring all three members and
        ''' implementing them in every class that implements this interface.
        ''' </summary>
        Function GetRecordCountByClientTitleGUID(ByVal clientTitleGUID As Guid) As Integer
        Function FillPageByClientTitleGUID(ByVal dataSet As ClientDataSet, ByVal clientTitleGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientTitleGUID(ByVal dataSet As ClientDataSet, ByVal clientTitleGUID As Guid) As Integer
        Function GetRecordCountByOccupationGUID(ByVal occupationGUID As Guid) As Integer
        Function FillPageByOccupationGUID(ByVal dataSet As ClientDataSet, ByVal occupationGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByOccupationGUID(ByVal dataSet As ClientDataSet, ByVal occupationGUID As Guid) As Integer
        Function GetRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As Integer
        Function FillPageByPreferredPaymentTypeGUID(ByVal dataSet As ClientDataSet, ByVal preferredPaymentTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByPreferredPaymentTypeGUID(ByVal dataSet As ClientDataSet, ByVal preferredPaymentTypeGUID As Guid) As Integer
        Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer
        Function FillPageByHealthFundGUID(ByVal dataSet As ClientDataSet, ByVal healthFundGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByHealthFundGUID(ByVal dataSet As ClientDataSet, ByVal healthFundGUID As Guid) As Integer
        Function GetRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer
        Function FillPageByEthnicityGUID(ByVal dataSet As ClientDataSet, ByVal ethnicityGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByEthnicityGUID(ByVal dataSet As ClientDataSet, ByVal ethnicityGUID As Guid) As Integer
        ''' <summary>
        ''' The two String-keyed filters; the declaration allows Nothing, and how the text is
        ''' matched is not fixed here.
        ''' </summary>
        Function GetRecordCountByLastName(ByVal lastName As String) As Integer
        Function FillPageByLastName(ByVal dataSet As ClientDataSet, ByVal lastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByLastName(ByVal dataSet As ClientDataSet, ByVal lastName As String) As Integer
        Function GetRecordCountByFirstName(ByVal firstName As String) As Integer
        Function FillPageByFirstName(ByVal dataSet As ClientDataSet, ByVal firstName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByFirstName(ByVal dataSet As ClientDataSet, ByVal firstName As String) As Integer
        ''' <summary>
        ''' The remaining Guid filters keep the same three-member order as those above.
        ''' </summary>
        Function GetRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer
        Function FillPageByThirdPartyBillableGUID(ByVal dataSet As ClientDataSet, ByVal thirdPartyBillableGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByThirdPartyBillableGUID(ByVal dataSet As ClientDataSet, ByVal thirdPartyBillableGUID As Guid) As Integer
        Function GetRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer
        Function FillPageByBenefitTypeGUID(ByVal dataSet As ClientDataSet, ByVal benefitTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByBenefitTypeGUID(ByVal dataSet As ClientDataSet, ByVal benefitTypeGUID As Guid) As Integer
        Function GetRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer
        Function FillPageByMaritalStatusGUID(ByVal dataSet As ClientDataSet, ByVal maritalStatusGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByMaritalStatusGUID(ByVal dataSet As ClientDataSet, ByVal maritalStatusGUID As Guid) As Integer
        ''' <summary>
        ''' Has the same parameters as Fill(dataSet, clientGUID) but returns Boolean, which VB
        ''' permits only under a separate name.
        ''' </summary>
        Function FillByClientGUID(ByVal dataSet As ClientDataSet, ByVal clientGUID As Guid) As Boolean
        ''' <summary>
        ''' Typed overload; a ClientDataSet argument binds here rather than to Fill(DataSet).
        ''' </summary>
        Function Fill(ByVal dataSet As ClientDataSet) As Integer
        ''' <summary>
        ''' The Integer-returning counterpart of FillByClientGUID, taking the same two arguments.
        ''' </summary>
        Function Fill(ByVal dataSet As ClientDataSet, ByVal clientGUID As Guid) As Integer
    End Interface

End Namespace
