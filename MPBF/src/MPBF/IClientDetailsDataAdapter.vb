' Declares a client-details contract with the same thirteen filters, Transaction and Update as
' IClientDataAdapter, but typed to ClientDetailsDataSet. It offers whole and paged fills,
' key-filtered counts and fills, and lookup of one client by Guid. Each filter is a trio: a count
' taking only the key, a paged fill with the key before startRow and maxRows, and an unpaged fill.
' Any change to the filter set must be declared and implemented as all three members.
Namespace MPBF

    ''' <summary>
    ''' Inheriting IDataAdapter obliges implementers to provide TableMappings, FillSchema,
    ''' GetFillParameters, MissingMappingAction and MissingSchemaAction too.
    ''' </summary>
    Public Interface IClientDetailsDataAdapter
        Inherits System.Data.IDataAdapter
        ''' <summary>
        ''' Settable, so a caller can assign an IDbTransaction it already holds and run these fills
        ''' and updates inside it.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
        ''' <summary>
        ''' The argument is the general DataSet, the same signature as IDataAdapter.Update, not
        ''' ClientDetailsDataSet.
        ''' </summary>
        Function Update(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' No dataset argument, so the count can be taken before any ClientDetailsDataSet is
        ''' created.
        ''' </summary>
        Function GetRecordCount() As Integer
        ''' <summary>
        ''' Neither startRow nor maxRows has a range set here; handling of zero or negative values
        ''' belongs to each implementation.
        ''' </summary>
        Function FillPage(ByVal dataSet As ClientDetailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' A variable typed As DataSet binds to this overload; one typed As ClientDetailsDataSet
        ''' binds to the typed Fill further down.
        ''' </summary>
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The Integer-keyed filters come first: last-updated-by, created-by, entry type.
        ''' </summary>
        Function GetRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer
        Function FillPageByClientLastUpdatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientLastUpdatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientLastUpdatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientLastUpdatedBy As Integer) As Integer
        Function GetRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer
        Function FillPageByClientCreatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientCreatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientCreatedBy As Integer) As Integer
        Function GetRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer
        Function FillPageByClientEntryTypeID(ByVal dataSet As ClientDetailsDataSet, ByVal clientEntryTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientEntryTypeID(ByVal dataSet As ClientDetailsDataSet, ByVal clientEntryTypeID As Integer) As Integer
        ''' <summary>
        ''' The Guid-keyed filters begin here, in the same order as in IClientDataAdapter.
        ''' </summary>
        Function GetRecordCountByClientTitleGUID(ByVal clientTitleGUID As Guid) As Integer
        Function FillPageByClientTitleGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientTitleGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientTitleGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientTitleGUID As Guid) As Integer
        Function GetRecordCountByOccupationGUID(ByVal occupationGUID As Guid) As Integer
        Function FillPageByOccupationGUID(ByVal dataSet As ClientDetailsDataSet, ByVal occupationGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByOccupationGUID(ByVal dataSet As ClientDetailsDataSet, ByVal occupationGUID As Guid) As Integer
        Function GetRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As Integer
        Function FillPageByPreferredPaymentTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal preferredPaymentTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByPreferredPaymentTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal preferredPaymentTypeGUID As Guid) As Integer
        Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer
        Function FillPageByHealthFundGUID(ByVal dataSet As ClientDetailsDataSet, ByVal healthFundGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByHealthFundGUID(ByVal dataSet As ClientDetailsDataSet, ByVal healthFundGUID As Guid) As Integer
        Function GetRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer
        Function FillPageByEthnicityGUID(ByVal dataSet As ClientDetailsDataSet, ByVal ethnicityGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByEthnicityGUID(ByVal dataSet As ClientDetailsDataSet, ByVal ethnicityGUID As Guid) As Integer
        ''' <summary>
        ''' String-keyed filters; Nothing compiles as an argument, and the matching rule for the
        ''' text is not fixed by the declaration.
        ''' </summary>
        Function GetRecordCountByLastName(ByVal lastName As String) As Integer
        Function FillPageByLastName(ByVal dataSet As ClientDetailsDataSet, ByVal lastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByLastName(ByVal dataSet As ClientDetailsDataSet, ByVal lastName As String) As Integer
        Function GetRecordCountByFirstName(ByVal firstName As String) As Integer
        Function FillPageByFirstName(ByVal dataSet As ClientDetailsDataSet, ByVal firstName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByFirstName(ByVal dataSet As ClientDetailsDataSet, ByVal firstName As String) As Integer
        ''' <summary>
        ''' The last three Guid filters: third-party billable, benefit type, marital status.
        ''' </summary>
        Function GetRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer
        Function FillPageByThirdPartyBillableGUID(ByVal dataSet As ClientDetailsDataSet, ByVal thirdPartyBillableGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByThirdPartyBillableGUID(ByVal dataSet As ClientDetailsDataSet, ByVal thirdPartyBillableGUID As Guid) As Integer
        Function GetRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer
        Function FillPageByBenefitTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal benefitTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByBenefitTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal benefitTypeGUID As Guid) As Integer
        Function GetRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer
        Function FillPageByMaritalStatusGUID(ByVal dataSet As ClientDetailsDataSet, ByVal maritalStatusGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByMaritalStatusGUID(ByVal dataSet As ClientDetailsDataSet, ByVal maritalStatusGUID As Guid) As Integer
        ''' <summary>
        ''' Returns Boolean where Fill(dataSet, clientGUID) returns Integer for the same arguments;
        ''' VB cannot overload on return type, hence the separate name.
        ''' </summary>
        Function FillByClientGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientGUID As Guid) As Boolean
        ''' <summary>
        ''' A ClientDetailsDataSet argument binds to this overload rather than to Fill(DataSet).
        ''' </summary>
        Function Fill(ByVal dataSet As ClientDetailsDataSet) As Integer
        ''' <summary>
        ''' Integer-returning form taking the same client Guid as FillByClientGUID.
        ''' </summary>
        Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal clientGUID As Guid) As Integer
    End Interface

End Namespace
