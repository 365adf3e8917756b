' Gives the whole program one place to get its data-access adapters, without callers knowing which
' concrete factory builds them. A caller first assigns an IDataAdapterFactory implementation to
' Provider. After that, every Get method reads the one Shared field and forwards the request to
' the provider member of the same name, returning the result unchanged. No Get method checks,
' caches or wraps anything. The class is usable only after the Provider assignment, and replacing
' the provider redirects every later call at once.
Imports vellaLix.MPBF.DataAdapters

Namespace MPBF
''' <summary>
''' Every member is Shared, so code anywhere in the process reaches the same provider through the
''' class name. Creating an instance of this class would add nothing, because there is no
''' per-instance state.
''' </summary>
Public Class DataAdapterFactory

    ''' <summary>
    ''' This is the only state the class holds and the backing field for Provider. It starts as
    ''' Nothing and stays Nothing until Provider is assigned. While it is Nothing, every Get method
    ''' throws a NullReferenceException at its forwarding call rather than returning Nothing.
    ''' </summary>
    Private Shared daFactory As IDataAdapterFactory

    ''' <summary>
    ''' Must be assigned before the first Get call. A later assignment affects only calls made
    ''' afterwards. Adapters already handed out remain whatever objects the earlier provider
    ''' returned.
    ''' </summary>
    Public Shared Property Provider As IDataAdapterFactory
        Get
            ' Returns the stored reference as it is, which is Nothing until something has been
            ' assigned. Callers can test it to find out whether the Get methods are ready to use.
            Return daFactory
        End Get
        Set(value As IDataAdapterFactory)
            ' Nothing is validated here, so assigning Nothing is accepted and makes the class
            ' unready again. The most recent assignment applies to every caller in the process.
            daFactory = value
        End Set
    End Property

    ''' <summary>
    ''' Like every Get method below, this is a one-line pass-through that reads daFactory at the
    ''' moment of the call. The result therefore depends on the provider current at that moment, not
    ''' on the one present when the calling code began. Whether a new adapter or a reused one comes
    ''' back is decided entirely by the provider's implementation.
    ''' </summary>
    Public Shared Function GetUsersDataAdapter() As IUsersDataAdapter
        Return daFactory.GetUsersDataAdapter
    End Function

    ''' <summary>
    ''' Example of redirection: with Provider set to implementation A, this returns
    ''' A.GetTitlesDataAdapter's result. After Provider is reassigned to B, the very next call
    ''' returns B's result, and no calling code has to change.
    ''' </summary>
    Public Shared Function GetTitlesDataAdapter() As ITitlesDataAdapter
        Return daFactory.GetTitlesDataAdapter
    End Function

    ''' <summary>
    ''' The declared return type is the interface, so callers can use only the members
    ''' ITemplateVariablesDataAdapter declares. The concrete type behind it stays hidden and can be
    ''' swapped through Provider.
    ''' </summary>
    Public Shared Function GetTemplateVariablesDataAdapter() As ITemplateVariablesDataAdapter
        Return daFactory.GetTemplateVariablesDataAdapter
    End Function

    Public Shared Function GetTemplatesDataAdapter() As ITemplatesDataAdapter
        Return daFactory.GetTemplatesDataAdapter
    End Function

    ''' <summary>
    ''' The sync table and sync group adapters come from separate provider members. Nothing in this
    ''' class ties the two results together or fixes an order for requesting them.
    ''' </summary>
    Public Shared Function GetSyncTableDataAdapter() As ISyncTableDataAdapter
        Return daFactory.GetSyncTableDataAdapter
    End Function

    Public Shared Function GetSyncGroupDataAdapter() As ISyncGroupDataAdapter
        Return daFactory.GetSyncGroupDataAdapter
    End Function

    Public Shared Function GetSupplementsDataAdapter() As ISupplementsDataAdapter
        Return daFactory.GetSupplementsDataAdapter
    End Function

    ''' <summary>
    ''' No argument is passed to the provider, so any connection or context the adapter needs must
    ''' already be held by the provider object itself.
    ''' </summary>
    Public Shared Function GetStateRegionDataAdapter() As IStateRegionDataAdapter
        Return daFactory.GetStateRegionDataAdapter
    End Function

    Public Shared Function GetSnippetsDataAdapter() As ISnippetsDataAdapter
        Return daFactory.GetSnippetsDataAdapter
    End Function

    Public Shared Function GetServeSizeDataAdapter() As IServeSizeDataAdapter
        Return daFactory.GetServeSizeDataAdapter
    End Function

    Public Shared Function GetServeFrequencyDataAdapter() As IServeFrequencyDataAdapter
        Return daFactory.GetServeFrequencyDataAdapter
    End Function

    ''' <summary>
    ''' This and the three referral methods after it each forward to their own provider member. None
    ''' of them calls another, so the order in which callers request them makes no difference here.
    ''' </summary>
    Public Shared Function GetReferrersDataAdapter() As IReferrersDataAdapter
        Return daFactory.GetReferrersDataAdapter
    End Function

    Public Shared Function GetReferralSourceDataAdapter() As IReferralSourceDataAdapter
        Return daFactory.GetReferralSourceDataAdapter
    End Function

    Public Shared Function GetReferralReasonDataAdapter() As IReferralReasonDataAdapter
        Return daFactory.GetReferralReasonDataAdapter
    End Function

    Public Shared Function GetReferralDataAdapter() As IReferralDataAdapter
        Return daFactory.GetReferralDataAdapter
    End Function

    Public Shared Function GetProviderDetailsDataAdapter() As IProviderDetailsDataAdapter
        Return daFactory.GetProviderDetailsDataAdapter
    End Function

    Public Shared Function GetPractitionerTypesDataAdapter() As IPractitionerTypesDataAdapter
        Return daFactory.GetPractitionerTypesDataAdapter
    End Function

    Public Shared Function GetPostcodeDataAdapter() As IPostcodeDataAdapter
        Return daFactory.GetPostcodeDataAdapter
    End Function

    Public Shared Function GetPhoneTypeDataAdapter() As IPhoneTypeDataAdapter
        Return daFactory.GetPhoneTypeDataAdapter
    End Function

    ''' <summary>
    ''' Exceptions raised by the provider while producing an adapter are not caught here. They reach
    ''' the caller of this method directly.
    ''' </summary>
    Public Shared Function GetPhoneDataAdapter() As IPhoneDataAdapter
        Return daFactory.GetPhoneDataAdapter
    End Function

    Public Shared Function GetPaymentTypesDataAdapter() As IPaymentTypesDataAdapter
        Return daFactory.GetPaymentTypesDataAdapter
    End Function

    Public Shared Function GetOccupationsDataAdapter() As IOccupationsDataAdapter
        Return daFactory.GetOccupationsDataAdapter
    End Function

    Public Shared Function GetNutrientsDataAdapter() As INutrientsDataAdapter
        Return daFactory.GetNutrientsDataAdapter
    End Function

    ''' <summary>
    ''' GetNotesDataAdapter and the later GetdpNotesDataAdapter call different provider members and
    ''' return different interface types. A change to one does not affect the other.
    ''' </summary>
    Public Shared Function GetNotesDataAdapter() As INotesDataAdapter
        Return daFactory.GetNotesDataAdapter
    End Function

    Public Shared Function GetMedicationsDataAdapter() As IMedicationsDataAdapter
        Return daFactory.GetMedicationsDataAdapter
    End Function

    Public Shared Function GetMedicalConditionsDataAdapter() As IMedicalConditionsDataAdapter
        Return daFactory.GetMedicalConditionsDataAdapter
    End Function

    Public Shared Function GetMaritalStatusDataAdapter() As IMaritalStatusDataAdapter
        Return daFactory.GetMaritalStatusDataAdapter
    End Function

    Public Shared Function GetMaintenanceItemsDataAdapter() As IMaintenanceItemsDataAdapter
        Return daFactory.GetMaintenanceItemsDataAdapter
    End Function

    Public Shared Function GetLocationsDataAdapter() As ILocationsDataAdapter
        Return daFactory.GetLocationsDataAdapter
    End Function

    Public Shared Function GetLettersDataAdapter() As ILettersDataAdapter
        Return daFactory.GetLettersDataAdapter
    End Function

    ''' <summary>
    ''' GetItemsDataAdapter and GetInvoicesItemsDataAdapter below are separate routes to separate
    ''' provider members, even though their names overlap.
    ''' </summary>
    Public Shared Function GetItemsDataAdapter() As IItemsDataAdapter
        Return daFactory.GetItemsDataAdapter
    End Function

    Public Shared Function GetInvoicesItemsDataAdapter() As IInvoicesItemsDataAdapter
        Return daFactory.GetInvoicesItemsDataAdapter
    End Function

    Public Shared Function GetInvoiceDetailsDataAdapter() As IInvoiceDetailsDataAdapter
        Return daFactory.GetInvoiceDetailsDataAdapter
    End Function

    Public Shared Function GetInsuranceTypeDataAdapter() As IInsuranceTypeDataAdapter
        Return daFactory.GetInsuranceTypeDataAdapter
    End Function

    Public Shared Function GetHealthFundDataAdapter() As IHealthFundDataAdapter
        Return daFactory.GetHealthFundDataAdapter
    End Function

    ''' <summary>
    ''' The parentheses after the provider call are optional in Visual Basic for a parameterless
    ''' member. This call behaves exactly like the bare-name calls around it.
    ''' </summary>
    Public Shared Function GetGeneralLedgerPaymentDataAdapter() As IGeneralLedgerPaymentDataAdapter
        Return daFactory.GetGeneralLedgerPaymentDataAdapter()
    End Function

    ''' <summary>
    ''' Forwards in the same way as its neighbours. Any numbering behaviour would belong to the
    ''' adapter the provider returns, since this method only hands that adapter back.
    ''' </summary>
    Public Shared Function GetGeneralLedgerNextIDDataAdapter() As IGeneralLedgerNextIDDataAdapter
        Return daFactory.GetGeneralLedgerNextIDDataAdapter
    End Function

    Public Shared Function GetGeneralLedgerDataAdapter() As IGeneralLedgerDataAdapter
        Return daFactory.GetGeneralLedgerDataAdapter
    End Function
    Public Shared Function GetFoodGroupsDataAdapter() As IFoodGroupsDataAdapter
        Return daFactory.GetFoodGroupsDataAdapter
    End Function

    Public Shared Function GetFoodCategoryDataAdapter() As IFoodCategoryDataAdapter
        Return daFactory.GetFoodCategoryDataAdapter
    End Function

    Public Shared Function GetFoodAnalysisDataAdapter() As IFoodAnalysisDataAdapter
        Return daFactory.GetFoodAnalysisDataAdapter
    End Function

    Public Shared Function GetFoodDataAdapter() As IFoodDataAdapter
        Return daFactory.GetFoodDataAdapter
    End Function

    Public Shared Function GetEthnicityDataAdapter() As IEthnicityDataAdapter
        Return daFactory.GetEthnicityDataAdapter
    End Function

    Public Shared Function GetEmailDataAdapter() As IEmailDataAdapter
        Return daFactory.GetEmailDataAdapter
    End Function

    ''' <summary>
    ''' Each Get method is bound at compile time to a member of IDataAdapterFactory. Renaming or
    ''' removing that interface member stops this class from compiling rather than failing at run
    ''' time.
    ''' </summary>
    Public Shared Function GetDBOptionsDataAdapter() As IDBOptionsDataAdapter
        Return daFactory.GetDBOptionsDataAdapter
    End Function

    Public Shared Function GetDBFieldMappingDataAdapter() As IDBFieldMappingDataAdapter
        Return daFactory.GetDBFieldMappingDataAdapter
    End Function

    Public Shared Function GetCreditCardTypesDataAdapter() As ICreditCardTypesDataAdapter
        Return daFactory.GetCreditCardTypesDataAdapter
    End Function

    Public Shared Function GetCountriesDataAdapter() As ICountriesDataAdapter
        Return daFactory.GetCountriesDataAdapter
    End Function

    Public Shared Function GetContactTypesDataAdapter() As IContactTypesDataAdapter
        Return daFactory.GetContactTypesDataAdapter
    End Function

    Public Shared Function GetContactsDataAdapter() As IContactsDataAdapter
        Return daFactory.GetContactsDataAdapter
    End Function

    Public Shared Function GetConsultationDataAdapter() As IConsultationDataAdapter
        Return daFactory.GetConsultationDataAdapter
    End Function

    Public Shared Function GetClientSupplementsDataAdapter() As IClientSupplementsDataAdapter
        Return daFactory.GetClientSupplementsDataAdapter
    End Function

    Public Shared Function GetClientMedicationsDataAdapter() As IClientMedicationsDataAdapter
        Return daFactory.GetClientMedicationsDataAdapter
    End Function

    Public Shared Function GetClientMedicalConditionsDataAdapter() As IClientMedicalConditionsDataAdapter
        Return daFactory.GetClientMedicalConditionsDataAdapter
    End Function

    ''' <summary>
    ''' The client-related methods from here up to GetClientDataAdapter are independent forwarders.
    ''' Requesting one does not prepare or require any other.
    ''' </summary>
    Public Shared Function GetClientHistoryDataAdapter() As IClientHistoryDataAdapter
        Return daFactory.GetClientHistoryDataAdapter
    End Function

    Public Shared Function GetClientFoodAnalysisDataAdapter() As IClientFoodAnalysisDataAdapter
        Return daFactory.GetClientFoodAnalysisDataAdapter
    End Function

    Public Shared Function GetClientEntryTypeDataAdapter() As IClientEntryTypeDataAdapter
        Return daFactory.GetClientEntryTypeDataAdapter
    End Function

    ''' <summary>
    ''' GetClientDetailsDataAdapter and GetClientDataAdapter reach different provider members and
    ''' are not aliases for each other.
    ''' </summary>
    Public Shared Function GetClientDetailsDataAdapter() As IClientDetailsDataAdapter
        Return daFactory.GetClientDetailsDataAdapter
    End Function

    Public Shared Function GetClientDataAdapter() As IClientDataAdapter
        Return daFactory.GetClientDataAdapter
    End Function

    Public Shared Function GetCancellationReasonDataAdapter() As ICancellationReasonDataAdapter
        Return daFactory.GetCancellationReasonDataAdapter
    End Function

    Public Shared Function GetCalendarVisibilityDataAdapter() As ICalendarVisibilityDataAdapter
        Return daFactory.GetCalendarVisibilityDataAdapter
    End Function

    Public Shared Function GetBenefitTypeDataAdapter() As IBenefitTypeDataAdapter
        Return daFactory.GetBenefitTypeDataAdapter
    End Function

    ''' <summary>
    ''' The audit log adapter is obtained like every other. This class records nothing itself, so a
    ''' call made through any adapter here is not logged by this code.
    ''' </summary>
    Public Shared Function GetAuditLogDataAdapter() As IAuditLogDataAdapter
        Return daFactory.GetAuditLogDataAdapter
    End Function

    ''' <summary>
    ''' GetAppointmentsDataAdapter and the later GetdpAppointmentsDataAdapter forward to different
    ''' provider members and return different interface types.
    ''' </summary>
    Public Shared Function GetAppointmentsDataAdapter() As IAppointmentsDataAdapter
        Return daFactory.GetAppointmentsDataAdapter
    End Function

    Public Shared Function GetAppointmentAlterationsDataAdapter() As IAppointmentAlterationsDataAdapter
        Return daFactory.GetAppointmentAlterationsDataAdapter
    End Function

    Public Shared Function GetAddressTypeDataAdapter() As IAddressTypeDataAdapter
        Return daFactory.GetAddressTypeDataAdapter
    End Function

    Public Shared Function GetAddressDataAdapter() As IAddressDataAdapter
        Return daFactory.GetAddressDataAdapter
    End Function

    Public Shared Function GetAccountDataAdapter() As IAccountDataAdapter
        Return daFactory.GetAccountDataAdapter
    End Function

    ''' <summary>
    ''' No permission check happens here. Any code that can reach this Shared method receives
    ''' whatever adapter the provider returns.
    ''' </summary>
    Public Shared Function GetAccessLevelsDataAdapter() As IAccessLevelsDataAdapter
        Return daFactory.GetAccessLevelsDataAdapter
    End Function

    ''' <summary>
    ''' The underscore is part of the member name. It must match the interface member exactly,
    ''' because the call is bound against IDataAdapterFactory at compile time.
    ''' </summary>
    Public Shared Function GetPaymentPrint_PayOnlyDataAdapter() As IPaymentPrint_PayOnlyDataAdapter
        Return daFactory.GetPaymentPrint_PayOnlyDataAdapter
    End Function

    Public Shared Function GetPaymentPrintDataAdapter() As IPaymentPrintDataAdapter
        Return daFactory.GetPaymentPrintDataAdapter
    End Function

    ''' <summary>
    ''' Each numbered invoice print method, from 9 down to 1 and then the unnumbered one, forwards
    ''' to its own matching provider member. The digit is neither computed nor passed as a
    ''' parameter. Adding another variant therefore means adding a member to IDataAdapterFactory, to
    ''' every class that implements it, and a forwarding method here.
    ''' </summary>
    Public Shared Function GetInvoicePrint9DataAdapter() As IInvoicePrint9DataAdapter
        Return daFactory.GetInvoicePrint9DataAdapter
    End Function

    Public Shared Function GetInvoicePrint8DataAdapter() As IInvoicePrint8DataAdapter
        Return daFactory.GetInvoicePrint8DataAdapter
    End Function

    Public Shared Function GetInvoicePrint7DataAdapter() As IInvoicePrint7DataAdapter
        Return daFactory.GetInvoicePrint7DataAdapter
    End Function

    Public Shared Function GetInvoicePrint6DataAdapter() As IInvoicePrint6DataAdapter
        Return daFactory.GetInvoicePrint6DataAdapter
    End Function

    Public Shared Function GetInvoicePrint5DataAdapter() As IInvoicePrint5DataAdapter
        Return daFactory.GetInvoicePrint5DataAdapter
    End Function

    Public Shared Function GetInvoicePrint4DataAdapter() As IInvoicePrint4DataAdapter
        Return daFactory.GetInvoicePrint4DataAdapter
    End Function

    Public Shared Function GetInvoicePrint3DataAdapter() As IInvoicePrint3DataAdapter
        Return daFactory.GetInvoicePrint3DataAdapter
    End Function

    Public Shared Function GetInvoicePrint2DataAdapter() As IInvoicePrint2DataAdapter
        Return daFactory.GetInvoicePrint2DataAdapter
    End Function

    Public Shared Function GetInvoicePrint1DataAdapter() As IInvoicePrint1DataAdapter
        Return daFactory.GetInvoicePrint1DataAdapter
    End Function

    ''' <summary>
    ''' The unnumbered variant is a separate member, not a default that picks one of the numbered
    ''' ones.
    ''' </summary>
    Public Shared Function GetInvoicePrintDataAdapter() As IInvoicePrintDataAdapter
        Return daFactory.GetInvoicePrintDataAdapter
    End Function

    ''' <summary>
    ''' Forwards without arguments like the rest, so nothing here ties this adapter to a particular
    ''' invoice or payment. Any such selection would have to happen through the adapter's own
    ''' members.
    ''' </summary>
    Public Shared Function GetInvoicePaymentPrintLocationDataAdapter() As IInvoicePaymentPrintLocationDataAdapter
        Return daFactory.GetInvoicePaymentPrintLocationDataAdapter
    End Function

    ''' <summary>
    ''' The names from here onward carry a dp prefix. They are routed exactly like the earlier ones,
    ''' and the prefix appears both in the method name here and in the provider member it calls.
    ''' </summary>
    Public Shared Function GetdpUserPasswordDataAdapter() As IdpUserPasswordDataAdapter
        Return daFactory.GetdpUserPasswordDataAdapter
    End Function

    Public Shared Function GetdpUserListDataAdapter() As IdpUserListDataAdapter
        Return daFactory.GetdpUserListDataAdapter
    End Function

    ''' <summary>
    ''' Despite the start and end dates in its name, this method takes no parameters. Nothing about
    ''' dates is decided or checked in this class.
    ''' </summary>
    Public Shared Function GetdpTransactionsByStartDateEndDateDataAdapter() As IdpTransactionsByStartDateEndDateDataAdapter
        Return daFactory.GetdpTransactionsByStartDateEndDateDataAdapter
    End Function

    ''' <summary>
    ''' Likewise, no client identifier is passed here. The method only returns the adapter the
    ''' provider supplies.
    ''' </summary>
    Public Shared Function GetdpTransactionsByClientGUIDDataAdapter() As IdpTransactionsByClientGUIDDataAdapter
        Return daFactory.GetdpTransactionsByClientGUIDDataAdapter
    End Function

    Public Shared Function GetdpThirdPartyBillersDataAdapter() As IdpThirdPartyBillersDataAdapter
        Return daFactory.GetdpThirdPartyBillersDataAdapter
    End Function

    Public Shared Function GetdpSMSResultsDataAdapter() As IdpSMSResultsDataAdapter
        Return daFactory.GetdpSMSResultsDataAdapter
    End Function

    Public Shared Function GetdpSaleableItemsDataAdapter() As IdpSaleableItemsDataAdapter
        Return daFactory.GetdpSaleableItemsDataAdapter
    End Function

    Public Shared Function GetdpReferralListDataAdapter() As IdpReferralListDataAdapter
        Return daFactory.GetdpReferralListDataAdapter
    End Function

    Public Shared Function GetdpPsych_MHS_ProgressReportDataAdapter() As IdpPsych_MHS_ProgressReportDataAdapter
        Return daFactory.GetdpPsych_MHS_ProgressReportDataAdapter
    End Function

    Public Shared Function GetdpPractitionerListDataAdapter() As IdpPractitionerListDataAdapter
        Return daFactory.GetdpPractitionerListDataAdapter
    End Function

    Public Shared Function GetdpPaymentSummaryDataAdapter() As IdpPaymentSummaryDataAdapter
        Return daFactory.GetdpPaymentSummaryDataAdapter
    End Function

    Public Shared Function GetdpOpenInvoicesDataAdapter() As IdpOpenInvoicesDataAdapter
        Return daFactory.GetdpOpenInvoicesDataAdapter
    End Function

    Public Shared Function GetdpNotesDataAdapter() As IdpNotesDataAdapter
        Return daFactory.GetdpNotesDataAdapter
    End Function

    Public Shared Function GetdpItemSalesReportDataAdapter() As IdpItemSalesReportDataAdapter
        Return daFactory.GetdpItemSalesReportDataAdapter
    End Function

    ''' <summary>
    ''' GetdpInvoiceListDataAdapter, GetdpOpenInvoicesDataAdapter and GetdpClientInvoicesDataAdapter
    ''' are three separate forwarders. They share no state beyond the provider field they all read.
    ''' </summary>
    Public Shared Function GetdpInvoiceListDataAdapter() As IdpInvoiceListDataAdapter
        Return daFactory.GetdpInvoiceListDataAdapter
    End Function

    Public Shared Function GetdpHonosDataAdapter() As IdpHonosDataAdapter
        Return daFactory.GetdpHonosDataAdapter
    End Function

    Public Shared Function GetdpGLSearchDataAdapter() As IdpGLSearchDataAdapter
        Return daFactory.GetdpGLSearchDataAdapter
    End Function

    Public Shared Function GetdpGeneralLedgerPaymentsDataAdapter() As IdpGeneralLedgerPaymentsDataAdapter
        Return daFactory.GetdpGeneralLedgerPaymentsDataAdapter
    End Function

    Public Shared Function GetdpDietChartsDataAdapter() As IdpDietChartsDataAdapter
        Return daFactory.GetdpDietChartsDataAdapter
    End Function

    Public Shared Function GetdpDefaultSMSMessageDataAdapter() As IdpDefaultSMSMessageDataAdapter
        Return daFactory.GetdpDefaultSMSMessageDataAdapter
    End Function

    Public Shared Function GetdpDefaultEmailMessageDataAdapter() As IdpDefaultEmailMessageDataAdapter
        Return daFactory.GetdpDefaultEmailMessageDataAdapter
    End Function

    Public Shared Function GetdpDASSDataAdapter() As IdpDASSDataAdapter
        Return daFactory.GetdpDASSDataAdapter
    End Function

    Public Shared Function GetdpConsultationItemsDataAdapter() As IdpConsultationItemsDataAdapter
        Return daFactory.GetdpConsultationItemsDataAdapter
    End Function

    Public Shared Function GetdpClientSearchDataAdapter() As IdpClientSearchDataAdapter
        Return daFactory.GetdpClientSearchDataAdapter
    End Function

    Public Shared Function GetdpClientReportsDataAdapter() As IdpClientReportsDataAdapter
        Return daFactory.GetdpClientReportsDataAdapter
    End Function

    Public Shared Function GetdpClientReferralsDataAdapter() As IdpClientReferralsDataAdapter
        Return daFactory.GetdpClientReferralsDataAdapter
    End Function

    Public Shared Function GetdpClientListDataAdapter() As IdpClientListDataAdapter
        Return daFactory.GetdpClientListDataAdapter
    End Function

    Public Shared Function GetdpClientLetterDataDataAdapter() As IdpClientLetterDataDataAdapter
        Return daFactory.GetdpClientLetterDataDataAdapter
    End Function

    Public Shared Function GetdpClientInvoicesDataAdapter() As IdpClientInvoicesDataAdapter
        Return daFactory.GetdpClientInvoicesDataAdapter
    End Function

    Public Shared Function GetdpClientExportDataAdapter() As IdpClientExportDataAdapter
        Return daFactory.GetdpClientExportDataAdapter
    End Function

    Public Shared Function GetdpClientEmailsDataAdapter() As IdpClientEmailsDataAdapter
        Return daFactory.GetdpClientEmailsDataAdapter
    End Function

    Public Shared Function GetdpClientContactsDataAdapter() As IdpClientContactsDataAdapter
        Return daFactory.GetdpClientContactsDataAdapter
    End Function

    Public Shared Function GetdpClientBirthdaysDataAdapter() As IdpClientBirthdaysDataAdapter
        Return daFactory.GetdpClientBirthdaysDataAdapter
    End Function

    Public Shared Function GetdpClientAppointmentsDataAdapter() As IdpClientAppointmentsDataAdapter
        Return daFactory.GetdpClientAppointmentsDataAdapter
    End Function

    ''' <summary>
    ''' The address export method and the plain address method below forward to distinct provider
    ''' members. Each returns its own interface type, so neither can be used in place of the other
    ''' without a cast.
    ''' </summary>
    Public Shared Function GetdpClientAddressExportDataAdapter() As IdpClientAddressExportDataAdapter
        Return daFactory.GetdpClientAddressExportDataAdapter
    End Function

    Public Shared Function GetdpClientAddressDataAdapter() As IdpClientAddressDataAdapter
        Return daFactory.GetdpClientAddressDataAdapter
    End Function

    Public Shared Function GetdpAppointmentSummaryReportDataAdapter() As IdpAppointmentSummaryReportDataAdapter
        Return daFactory.GetdpAppointmentSummaryReportDataAdapter
    End Function

    Public Shared Function GetdpAppointmentsNotInvoicedDataAdapter() As IdpAppointmentsNotInvoicedDataAdapter
        Return daFactory.GetdpAppointmentsNotInvoicedDataAdapter
    End Function

    Public Shared Function GetdpAppointmentsByPractitionerDateDataAdapter() As IdpAppointmentsByPractitionerDateDataAdapter
        Return daFactory.GetdpAppointmentsByPractitionerDateDataAdapter
    End Function

    Public Shared Function GetdpAppointmentsDataAdapter() As IdpAppointmentsDataAdapter
        Return daFactory.GetdpAppointmentsDataAdapter
    End Function

    ''' <summary>
    ''' Forwards without arguments, so any choice of which reminders apply is left to the returned
    ''' adapter and its provider.
    ''' </summary>
    Public Shared Function GetdpAppointmentRemindersAllDataAdapter() As IdpAppointmentRemindersAllDataAdapter
        Return daFactory.GetdpAppointmentRemindersAllDataAdapter
    End Function

    Public Shared Function GetdpAppointmentClientsDataAdapter() As IdpAppointmentClientsDataAdapter
        Return daFactory.GetdpAppointmentClientsDataAdapter
    End Function

    ''' <summary>
    ''' GetdpAccountItemsDataAdapter and the earlier GetAccountDataAdapter reach different provider
    ''' members. Replacing one in an implementation leaves the other untouched.
    ''' </summary>
    Public Shared Function GetdpAccountItemsDataAdapter() As IdpAccountItemsDataAdapter
        Return daFactory.GetdpAccountItemsDataAdapter
    End Function

    ''' <summary>
    ''' This is the last forwarder. Unlike its neighbours, its name has no dp prefix, but it reads
    ''' daFactory at call time and throws the same NullReferenceException when no provider is set.
    ''' </summary>
    Public Shared Function GetDoctorLetterDataDataAdapter() As IDoctorLetterDataDataAdapter
        Return daFactory.GetDoctorLetterDataDataAdapter
    End Function

End Class
End Namespace
