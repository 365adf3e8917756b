' Central source of data-access contracts: each Get member returns one adapter interface, so
' callers code against those interfaces instead of concrete classes. The members fall into four
' groups: per-entity table adapters, print adapters, dp-prefixed adapters and two transaction
' getters. The interface imposes no order of calls and holds no state of its own. Any coordination
' between the adapters it hands out, such as running several of them under one transaction, is
' left to the caller.
Namespace MPBF
    Public Interface IDataAdapterFactory

        ''' <summary>
        ''' Table adapters start here, one per entity. Each table adapter contract in this document
        ''' pairs Fill and FillPage overloads with GetRecordCount and an Update that takes a
        ''' DataSet.
        ''' </summary>
        Function GetAccessLevelsDataAdapter() As IAccessLevelsDataAdapter
        Function GetAccountDataAdapter() As IAccountDataAdapter
        Function GetAddressDataAdapter() As IAddressDataAdapter
        Function GetAddressTypeDataAdapter() As IAddressTypeDataAdapter
        Function GetAppointmentAlterationsDataAdapter() As IAppointmentAlterationsDataAdapter
        ''' <summary>
        ''' An extended contract, IAppointmentsDataAdapter1, and an appointments reader are obtained
        ''' from IDataReaderFactory, not from this factory.
        ''' </summary>
        Function GetAppointmentsDataAdapter() As IAppointmentsDataAdapter
        Function GetAuditLogDataAdapter() As IAuditLogDataAdapter
        Function GetBenefitTypeDataAdapter() As IBenefitTypeDataAdapter
        Function GetCalendarVisibilityDataAdapter() As ICalendarVisibilityDataAdapter
        Function GetCancellationReasonDataAdapter() As ICancellationReasonDataAdapter
        ''' <summary>
        ''' Client and ClientDetails also have reader contracts, which come from IDataReaderFactory.
        ''' </summary>
        Function GetClientDataAdapter() As IClientDataAdapter
        Function GetClientDetailsDataAdapter() As IClientDetailsDataAdapter
        Function GetClientEntryTypeDataAdapter() As IClientEntryTypeDataAdapter
        Function GetClientFoodAnalysisDataAdapter() As IClientFoodAnalysisDataAdapter
        Function GetClientHistoryDataAdapter() As IClientHistoryDataAdapter
        Function GetClientMedicalConditionsDataAdapter() As IClientMedicalConditionsDataAdapter
        Function GetClientMedicationsDataAdapter() As IClientMedicationsDataAdapter
        Function GetClientSupplementsDataAdapter() As IClientSupplementsDataAdapter
        Function GetConsultationDataAdapter() As IConsultationDataAdapter
        Function GetContactsDataAdapter() As IContactsDataAdapter
        Function GetContactTypesDataAdapter() As IContactTypesDataAdapter
        Function GetCountriesDataAdapter() As ICountriesDataAdapter
        Function GetCreditCardTypesDataAdapter() As ICreditCardTypesDataAdapter
        Function GetDBFieldMappingDataAdapter() As IDBFieldMappingDataAdapter
        ''' <summary>
        ''' Returns the contract in IDBOptionsDataAdapter, which filters by option string or by
        ''' integer ID.
        ''' </summary>
        Function GetDBOptionsDataAdapter() As IDBOptionsDataAdapter
        ''' <summary>
        ''' The email contract filters by client GUID or fetches one row by email GUID.
        ''' </summary>
        Function GetEmailDataAdapter() As IEmailDataAdapter
        ''' <summary>
        ''' The ethnicity contract also inherits System.Data.IDataAdapter, so its implementations
        ''' must satisfy the standard ADO.NET adapter members too; HealthFund below does the same.
        ''' </summary>
        Function GetEthnicityDataAdapter() As IEthnicityDataAdapter
        ''' <summary>
        ''' The food adapters form a key chain. FoodGroups is keyed by a string food group ID, and
        ''' FoodCategory can be filtered by that ID. Food can be filtered by a string food category
        ''' ID, and FoodAnalysis is fetched by food group ID.
        ''' </summary>
        Function GetFoodDataAdapter() As IFoodDataAdapter
        Function GetFoodAnalysisDataAdapter() As IFoodAnalysisDataAdapter
        Function GetFoodCategoryDataAdapter() As IFoodCategoryDataAdapter
        Function GetFoodGroupsDataAdapter() As IFoodGroupsDataAdapter
        ''' <summary>
        ''' This is the base general-ledger contract. Its extension, IGeneralLedgerDataAdapter1,
        ''' adds a DataRow-based Fill and invoice settings and is obtained from
        ''' IDataReaderFactory.GetInvoicesDataAdapter1.
        ''' </summary>
        Function GetGeneralLedgerDataAdapter() As IGeneralLedgerDataAdapter
        ''' <summary>
        ''' Next-ID rows are keyed by a GUID and can be filtered by transaction type ID, alone or
        ''' together with location ID. This contract also exposes a settable Transaction property.
        ''' </summary>
        Function GetGeneralLedgerNextIDDataAdapter() As IGeneralLedgerNextIDDataAdapter
        ''' <summary>
        ''' Payment rows can be filtered by GLGUID, by GLPaymentForGLGUID, or by both together.
        ''' </summary>
        Function GetGeneralLedgerPaymentDataAdapter() As IGeneralLedgerPaymentDataAdapter
        Function GetHealthFundDataAdapter() As IHealthFundDataAdapter
        Function GetInsuranceTypeDataAdapter() As IInsuranceTypeDataAdapter
        ''' <summary>
        ''' The extended contract, IInvoiceDetailsDataAdapter1, is obtained from IDataReaderFactory.
        ''' </summary>
        Function GetInvoiceDetailsDataAdapter() As IInvoiceDetailsDataAdapter
        Function GetInvoicesItemsDataAdapter() As IInvoicesItemsDataAdapter
        Function GetItemsDataAdapter() As IItemsDataAdapter
        Function GetLettersDataAdapter() As ILettersDataAdapter
        Function GetLocationsDataAdapter() As ILocationsDataAdapter
        Function GetMaintenanceItemsDataAdapter() As IMaintenanceItemsDataAdapter
        Function GetMaritalStatusDataAdapter() As IMaritalStatusDataAdapter
        Function GetMedicalConditionsDataAdapter() As IMedicalConditionsDataAdapter
        Function GetMedicationsDataAdapter() As IMedicationsDataAdapter
        Function GetNotesDataAdapter() As INotesDataAdapter
        Function GetNutrientsDataAdapter() As INutrientsDataAdapter
        Function GetOccupationsDataAdapter() As IOccupationsDataAdapter
        Function GetPaymentTypesDataAdapter() As IPaymentTypesDataAdapter
        Function GetPhoneDataAdapter() As IPhoneDataAdapter
        Function GetPhoneTypeDataAdapter() As IPhoneTypeDataAdapter
        Function GetPostcodeDataAdapter() As IPostcodeDataAdapter
        Function GetPractitionerTypesDataAdapter() As IPractitionerTypesDataAdapter
        Function GetProviderDetailsDataAdapter() As IProviderDetailsDataAdapter
        Function GetReferralDataAdapter() As IReferralDataAdapter
        Function GetReferralReasonDataAdapter() As IReferralReasonDataAdapter
        Function GetReferralSourceDataAdapter() As IReferralSourceDataAdapter
        Function GetReferrersDataAdapter() As IReferrersDataAdapter
        Function GetServeFrequencyDataAdapter() As IServeFrequencyDataAdapter
        Function GetServeSizeDataAdapter() As IServeSizeDataAdapter
        Function GetSnippetsDataAdapter() As ISnippetsDataAdapter
        Function GetStateRegionDataAdapter() As IStateRegionDataAdapter
        Function GetSupplementsDataAdapter() As ISupplementsDataAdapter
        Function GetSyncGroupDataAdapter() As ISyncGroupDataAdapter
        Function GetSyncTableDataAdapter() As ISyncTableDataAdapter
        Function GetTemplatesDataAdapter() As ITemplatesDataAdapter
        Function GetTemplateVariablesDataAdapter() As ITemplateVariablesDataAdapter
        Function GetTitlesDataAdapter() As ITitlesDataAdapter
        Function GetUsersDataAdapter() As IUsersDataAdapter

        ''' <summary>
        ''' Print adapters follow. The invoice print contracts in this document declare Fill,
        ''' FillPage, a keyed GetRecordCount and a Filter string property, and none of them declares
        ''' Update.
        ''' </summary>
        Function GetPaymentPrintDataAdapter() As IPaymentPrintDataAdapter
        Function GetPaymentPrint_PayOnlyDataAdapter() As IPaymentPrint_PayOnlyDataAdapter
        Function GetInvoicePrintDataAdapter() As IInvoicePrintDataAdapter
        ''' <summary>
        ''' Each numbered print adapter is a separate interface with its own key. Numbers 1 and 3
        ''' take a client GUID, 2 takes a user ID, 4 takes a location ID plus a user ID, and 5 takes
        ''' a referral GUID.
        ''' </summary>
        Function GetInvoicePrint1DataAdapter() As IInvoicePrint1DataAdapter
        Function GetInvoicePrint2DataAdapter() As IInvoicePrint2DataAdapter
        Function GetInvoicePrint3DataAdapter() As IInvoicePrint3DataAdapter
        Function GetInvoicePrint4DataAdapter() As IInvoicePrint4DataAdapter
        Function GetInvoicePrint5DataAdapter() As IInvoicePrint5DataAdapter
        Function GetInvoicePrint6DataAdapter() As IInvoicePrint6DataAdapter
        Function GetInvoicePrint7DataAdapter() As IInvoicePrint7DataAdapter
        Function GetInvoicePrint8DataAdapter() As IInvoicePrint8DataAdapter
        Function GetInvoicePrint9DataAdapter() As IInvoicePrint9DataAdapter

        ''' <summary>
        ''' This contract is keyed by integer location ID.
        ''' </summary>
        Function GetInvoicePaymentPrintLocationDataAdapter() As IInvoicePaymentPrintLocationDataAdapter
        ''' <summary>
        ''' This contract is keyed by appointment GUID.
        ''' </summary>
        Function GetDoctorLetterDataDataAdapter() As IDoctorLetterDataDataAdapter

        ''' <summary>
        ''' The dp-prefixed adapters follow, one interface type each. The client export, user
        ''' password, practitioner list and consultation items ones also have counterparts in
        ''' IDataReaderFactory.
        ''' </summary>
        Function GetdpAccountItemsDataAdapter() As IdpAccountItemsDataAdapter
        Function GetdpAppointmentClientsDataAdapter() As IdpAppointmentClientsDataAdapter
        Function GetdpAppointmentRemindersAllDataAdapter() As IdpAppointmentRemindersAllDataAdapter
        Function GetdpAppointmentsDataAdapter() As IdpAppointmentsDataAdapter
        Function GetdpAppointmentsByPractitionerDateDataAdapter() As IdpAppointmentsByPractitionerDateDataAdapter
        Function GetdpAppointmentsNotInvoicedDataAdapter() As IdpAppointmentsNotInvoicedDataAdapter
        Function GetdpAppointmentSummaryReportDataAdapter() As IdpAppointmentSummaryReportDataAdapter
        Function GetdpClientAddressDataAdapter() As IdpClientAddressDataAdapter
        Function GetdpClientAddressExportDataAdapter() As IdpClientAddressExportDataAdapter
        Function GetdpClientAppointmentsDataAdapter() As IdpClientAppointmentsDataAdapter
        Function GetdpClientBirthdaysDataAdapter() As IdpClientBirthdaysDataAdapter
        Function GetdpClientContactsDataAdapter() As IdpClientContactsDataAdapter
        Function GetdpClientEmailsDataAdapter() As IdpClientEmailsDataAdapter
        Function GetdpClientExportDataAdapter() As IdpClientExportDataAdapter
        Function GetdpClientInvoicesDataAdapter() As IdpClientInvoicesDataAdapter
        Function GetdpClientLetterDataDataAdapter() As IdpClientLetterDataDataAdapter
        Function GetdpClientListDataAdapter() As IdpClientListDataAdapter
        Function GetdpClientReferralsDataAdapter() As IdpClientReferralsDataAdapter
        Function GetdpClientReportsDataAdapter() As IdpClientReportsDataAdapter
        Function GetdpClientSearchDataAdapter() As IdpClientSearchDataAdapter
        Function GetdpConsultationItemsDataAdapter() As IdpConsultationItemsDataAdapter
        Function GetdpDASSDataAdapter() As IdpDASSDataAdapter
        Function GetdpDefaultEmailMessageDataAdapter() As IdpDefaultEmailMessageDataAdapter
        Function GetdpDefaultSMSMessageDataAdapter() As IdpDefaultSMSMessageDataAdapter
        Function GetdpDietChartsDataAdapter() As IdpDietChartsDataAdapter
        Function GetdpGeneralLedgerPaymentsDataAdapter() As IdpGeneralLedgerPaymentsDataAdapter
        Function GetdpGLSearchDataAdapter() As IdpGLSearchDataAdapter
        Function GetdpHonosDataAdapter() As IdpHonosDataAdapter
        Function GetdpInvoiceListDataAdapter() As IdpInvoiceListDataAdapter
        Function GetdpItemSalesReportDataAdapter() As IdpItemSalesReportDataAdapter
        Function GetdpNotesDataAdapter() As IdpNotesDataAdapter
        Function GetdpOpenInvoicesDataAdapter() As IdpOpenInvoicesDataAdapter
        Function GetdpPaymentSummaryDataAdapter() As IdpPaymentSummaryDataAdapter
        Function GetdpPractitionerListDataAdapter() As IdpPractitionerListDataAdapter
        Function GetdpPsych_MHS_ProgressReportDataAdapter() As IdpPsych_MHS_ProgressReportDataAdapter
        Function GetdpReferralListDataAdapter() As IdpReferralListDataAdapter
        Function GetdpSaleableItemsDataAdapter() As IdpSaleableItemsDataAdapter
        Function GetdpSMSResultsDataAdapter() As IdpSMSResultsDataAdapter
        Function GetdpThirdPartyBillersDataAdapter() As IdpThirdPartyBillersDataAdapter
        Function GetdpTransactionsByClientGUIDDataAdapter() As IdpTransactionsByClientGUIDDataAdapter
        Function GetdpTransactionsByStartDateEndDateDataAdapter() As IdpTransactionsByStartDateEndDateDataAdapter
        Function GetdpUserListDataAdapter() As IdpUserListDataAdapter
        Function GetdpUserPasswordDataAdapter() As IdpUserPasswordDataAdapter
        ''' <summary>
        ''' Returns a Deklarit.Data.IDeklaritTransaction and leaves the isolation level to the
        ''' implementation; the overload below lets the caller choose it.
        ''' </summary>
        Function GetDeklaritTransaction() As Deklarit.Data.IDeklaritTransaction
        ''' <summary>
        ''' Pass a System.Data.IsolationLevel such as Serializable when a run of reads and writes
        ''' must not see concurrent changes, or ReadCommitted for less locking.
        ''' </summary>
        Function GetDeklaritTransaction(ByVal level As System.Data.IsolationLevel) As Deklarit.Data.IDeklaritTransaction

    End Interface

End Namespace
