' Declares reader access to clients: Open for all rows, one by client Guid, or by seven foreign
' keys, then a Close with no argument. Each Open returns an IDataReader.
Namespace MPBF

    Public Interface IClientDataReader
        Function Open() As IDataReader
        Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
		''' <summary>
		''' These keys are a subset of IClientDataAdapter's filters; there is no reader by entry
		''' type, names, ethnicity, third-party billable or marital status.
		''' </summary>
		Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As IDataReader
		Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As IDataReader
		Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As IDataReader
		Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As IDataReader
		Function OpenByOccupationGUID(ByVal occupationGUID As Guid) As IDataReader
		Function OpenByHealthFundGUID(ByVal healthFundGUID As Guid) As IDataReader
		Function OpenByClientTitleGUID(ByVal clientTitleGUID As Guid) As IDataReader
        Sub Close()
    End Interface

End Namespace
