' Picks one concrete IDataAdapterFactory while the object is being built, then relays every
' data-adapter request to it. There are three ways to build it. The parameterless constructor
' reads an assembly path and a type name from app settings, loads that file, and hands both values
' to the assembly overload. The assembly overload looks the type up inside the given assembly, and
' the string overload resolves the type through Type.GetType. All three create the instance with
' Activator and store it in one private field, which the IDataAdapterFactory property and every
' Get method share. No call order is required after construction, but any Get call made while that
' field holds Nothing throws.
Imports System.Reflection
Imports System.Configuration

Namespace MPBF
''' <summary>
''' Implements IDataAdapterFactory by forwarding every call to another IDataAdapterFactory chosen at
''' run time, so callers depend only on the interface and never on the concrete data-access
''' assembly. Adding a member to IDataAdapterFactory means adding a matching forwarding method here
''' as well, because the Implements clauses must cover the whole interface or this class will not
''' compile.
''' </summary>
Public Class DynamicDataAdapterFactory
	Implements IDataAdapterFactory

	''' <summary>
	''' The factory that receives every call. Each constructor either assigns it or throws, so after
	''' construction it is never Nothing. It can only become Nothing later through the property
	''' setter.
	''' </summary>
	Private dataAdapterFactory As IDataAdapterFactory

	''' <summary>
	''' Use this overload when the assembly is already loaded. factoryClass is looked up only inside
	''' factoryAssembly, so it must be the namespace-qualified type name, not an assembly-qualified
	''' one. A Nothing factoryAssembly throws NullReferenceException before any lookup happens.
	''' </summary>
	Public Sub New(ByVal factoryAssembly As Assembly, ByVal factoryClass As String)
		' throwOnError True makes a missing type raise TypeLoadException here instead of passing
		' Nothing to CreateInstance. ignoreCase False means the name must match exactly, including
		' case. CreateInstance needs a public parameterless constructor. It returns Object, so the
		' assignment casts: a type that does not implement IDataAdapterFactory fails here with
		' InvalidCastException, not on a later call.
		dataAdapterFactory = Activator.CreateInstance(factoryAssembly.GetType(factoryClass, True, False))
	End Sub

	''' <summary>
	''' Default construction driven entirely by app settings. "DataAdapterFactory" must hold the
	''' path of the assembly file and "DataAdapterFactoryClass" the type name inside it. Both keys
	''' are required.
	''' </summary>
	Public Sub New()
		' Me.New has to be the first statement of a VB constructor, so both settings are read
		' inline in the call. A missing key gives Nothing, which makes LoadFrom or GetType throw
		' ArgumentNullException. LoadFrom resolves a relative path against the current directory,
		' not the config file's folder. It throws FileNotFoundException if nothing is there.
		Me.New(Assembly.LoadFrom(ConfigurationManager.AppSettings("DataAdapterFactory")), ConfigurationManager.AppSettings("DataAdapterFactoryClass"))
	End Sub

	''' <summary>
	''' Use this overload when the factory can be named by type name alone. Type.GetType searches
	''' only the calling assembly and mscorlib unless the name is assembly-qualified. So a factory
	''' in another assembly needs the form "Namespace.Class, AssemblyName", and that assembly must
	''' be resolvable by the runtime's normal probing.
	''' </summary>
	Public Sub New(ByVal typeName As String)
		' throwOnError True makes an unresolved name raise TypeLoadException rather than returning
		' Nothing. The same rules as the assembly overload apply after that: a public
		' parameterless constructor, and an InvalidCastException from this assignment if the type
		' does not implement IDataAdapterFactory.
		dataAdapterFactory = Activator.CreateInstance(Type.GetType(typeName, True))
	End Sub

	''' <summary>
	''' Exposes the inner factory so it can be read or swapped after construction, for example to
	''' substitute a different implementation without touching configuration.
	''' </summary>
	Public Property IDataAdapterFactory() As IDataAdapterFactory
		Get
			' Returns the stored reference itself, so a caller that reads it can call the inner
			' factory directly and bypass this wrapper. On a newly built object this is the
			' instance that Activator created; after a Set it is whatever was assigned last.
			Return dataAdapterFactory
		End Get
		Set(ByVal value As IDataAdapterFactory)
			' No check is made on the new value. Assigning Nothing makes every Get method below
			' throw NullReferenceException. Adapters already handed out stay with their callers
			' and keep coming from the previous factory. Only calls made after the swap reach the
			' new one.
			dataAdapterFactory = value
		End Set
	End Property

    ''' <summary>
    ''' Every Get method follows this pattern: it forwards on each call with no caching or null
    ''' check. Whether callers receive a new adapter or a shared one each time, and what happens if
    ''' the inner factory returns Nothing, is decided entirely by the inner factory. Any exception
    ''' it throws reaches the caller unchanged.
    ''' </summary>
    Public Function GetUsersDataAdapter() As IUsersDataAdapter Implements IDataAdapterFactory.GetUsersDataAdapter
        ' The field is declared with the interface type, so this call and every forwarding call
        ' below bind at compile time to the interface member. Extra public members or overloads on
        ' the concrete factory class are never reached through this wrapper.
        Return dataAdapterFactory.GetUsersDataAdapter()
    End Function
    ''' <summary>
    ''' In VB the Implements clause alone links this function to the interface member, so its own
    ''' name does not have to match. Renaming an interface member means editing the Implements
    ''' clause and the forwarded call, while this function's name may stay. The return type and the
    ''' empty parameter list must match the interface member exactly, or the class will not compile.
    ''' </summary>
    Public Function GetTitlesDataAdapter() As ITitlesDataAdapter Implements IDataAdapterFactory.GetTitlesDataAdapter
        Return dataAdapterFactory.GetTitlesDataAdapter()
    End Function
    Public Function GetTemplateVariablesDataAdapter() As ITemplateVariablesDataAdapter Implements IDataAdapterFactory.GetTemplateVariablesDataAdapter
        Return dataAdapterFactory.GetTemplateVariablesDataAdapter()
    End Function
    ''' <summary>
    ''' The order of these methods does not matter. Each one is tied to its interface member by its
    ''' Implements clause, not by its position, so a new forward can go anywhere in the class.
    ''' </summary>
    Public Function GetTemplatesDataAdapter() As ITemplatesDataAdapter Implements IDataAdapterFactory.GetTemplatesDataAdapter
        Return dataAdapterFactory.GetTemplatesDataAdapter()
    End Function
    Public Function GetSyncTableDataAdapter() As ISyncTableDataAdapter Implements IDataAdapterFactory.GetSyncTableDataAdapter
        Return dataAdapterFactory.GetSyncTableDataAdapter()
    End Function
    Public Function GetSyncGroupDataAdapter() As ISyncGroupDataAdapter Implements IDataAdapterFactory.GetSyncGroupDataAdapter
        Return dataAdapterFactory.GetSyncGroupDataAdapter()
    End Function
    Public Function GetSupplementsDataAdapter() As ISupplementsDataAdapter Implements IDataAdapterFactory.GetSupplementsDataAdapter
        Return dataAdapterFactory.GetSupplementsDataAdapter()
    End Function
    Public Function GetStateRegionDataAdapter() As IStateRegionDataAdapter Implements IDataAdapterFactory.GetStateRegionDataAdapter
        Return dataAdapterFactory.GetStateRegionDataAdapter()
    End Function
    Public Function GetSnippetsDataAdapter() As ISnippetsDataAdapter Implements IDataAdapterFactory.GetSnippetsDataAdapter
        Return dataAdapterFactory.GetSnippetsDataAdapter()
    End Function
    Public Function GetServeSizeDataAdapter() As IServeSizeDataAdapter Implements IDataAdapterFactory.GetServeSizeDataAdapter
        Return dataAdapterFactory.GetServeSizeDataAdapter()
    End Function
    Public Function GetServeFrequencyDataAdapter() As IServeFrequencyDataAdapter Implements IDataAdapterFactory.GetServeFrequencyDataAdapter
        Return dataAdapterFactory.GetServeFrequencyDataAdapter()
    End Function
    Public Function GetReferrersDataAdapter() As IReferrersDataAdapter Implements IDataAdapterFactory.GetReferrersDataAdapter
        Return dataAdapterFactory.GetReferrersDataAdapter()
    End Function
    Public Function GetReferralSourceDataAdapter() As IReferralSourceDataAdapter Implements IDataAdapterFactory.GetReferralSourceDataAdapter
        Return dataAdapterFactory.GetReferralSourceDataAdapter()
    End Function
    Public Function GetReferralReasonDataAdapter() As IReferralReasonDataAdapter Implements IDataAdapterFactory.GetReferralReasonDataAdapter
        Return dataAdapterFactory.GetReferralReasonDataAdapter()
    End Function
    ''' <summary>
    ''' Each Get method reads the field exactly once, so a single call goes wholly to whichever
    ''' factory was stored at that moment. A swap through the property setter can change which
    ''' factory serves the next call, but never splits one call between two factories.
    ''' </summary>
    Public Function GetReferralDataAdapter() As IReferralDataAdapter Implements IDataAdapterFactory.GetReferralDataAdapter
        Return dataAdapterFactory.GetReferralDataAdapter()
    End Function
    Public Function GetProviderDetailsDataAdapter() As IProviderDetailsDataAdapter Implements IDataAdapterFactory.GetProviderDetailsDataAdapter
        Return dataAdapterFactory.GetProviderDetailsDataAdapter()
    End Function
    Public Function GetPractitionerTypesDataAdapter() As IPractitionerTypesDataAdapter Implements IDataAdapterFactory.GetPractitionerTypesDataAdapter
        Return dataAdapterFactory.GetPractitionerTypesDataAdapter()
    End Function
    Public Function GetPostcodeDataAdapter() As IPostcodeDataAdapter Implements IDataAdapterFactory.GetPostcodeDataAdapter
        Return dataAdapterFactory.GetPostcodeDataAdapter()
    End Function
    Public Function GetPhoneTypeDataAdapter() As IPhoneTypeDataAdapter Implements IDataAdapterFactory.GetPhoneTypeDataAdapter
        Return dataAdapterFactory.GetPhoneTypeDataAdapter()
    End Function
    Public Function GetPhoneDataAdapter() As IPhoneDataAdapter Implements IDataAdapterFactory.GetPhoneDataAdapter
        Return dataAdapterFactory.GetPhoneDataAdapter()
    End Function
    Public Function GetPaymentTypesDataAdapter() As IPaymentTypesDataAdapter Implements IDataAdapterFactory.GetPaymentTypesDataAdapter
        Return dataAdapterFactory.GetPaymentTypesDataAdapter()
    End Function
    Public Function GetOccupationsDataAdapter() As IOccupationsDataAdapter Implements IDataAdapterFactory.GetOccupationsDataAdapter
        Return dataAdapterFactory.GetOccupationsDataAdapter()
    End Function
    Public Function GetNutrientsDataAdapter() As INutrientsDataAdapter Implements IDataAdapterFactory.GetNutrientsDataAdapter
        Return dataAdapterFactory.GetNutrientsDataAdapter()
    End Function
    Public Function GetNotesDataAdapter() As INotesDataAdapter Implements IDataAdapterFactory.GetNotesDataAdapter
        Return dataAdapterFactory.GetNotesDataAdapter()
    End Function
    Public Function GetMedicationsDataAdapter() As IMedicationsDataAdapter Implements IDataAdapterFactory.GetMedicationsDataAdapter
        Return dataAdapterFactory.GetMedicationsDataAdapter()
    End Function
    Public Function GetMedicalConditionsDataAdapter() As IMedicalConditionsDataAdapter Implements IDataAdapterFactory.GetMedicalConditionsDataAdapter
        Return dataAdapterFactory.GetMedicalConditionsDataAdapter()
    End Function
    Public Function GetMaritalStatusDataAdapter() As IMaritalStatusDataAdapter Implements IDataAdapterFactory.GetMaritalStatusDataAdapter
        Return dataAdapterFactory.GetMaritalStatusDataAdapter()
    End Function
    ''' <summary>
    ''' Nothing here catches exceptions. When the inner factory fails, the stack trace shows this
    ''' method's frame directly above the inner factory's frame, which helps tell a configuration
    ''' problem in the constructors apart from a failure inside the concrete factory.
    ''' </summary>
    Public Function GetMaintenanceItemsDataAdapter() As IMaintenanceItemsDataAdapter Implements IDataAdapterFactory.GetMaintenanceItemsDataAdapter
        Return dataAdapterFactory.GetMaintenanceItemsDataAdapter()
    End Function
    Public Function GetLocationsDataAdapter() As ILocationsDataAdapter Implements IDataAdapterFactory.GetLocationsDataAdapter
        Return dataAdapterFactory.GetLocationsDataAdapter()
    End Function
    Public Function GetLettersDataAdapter() As ILettersDataAdapter Implements IDataAdapterFactory.GetLettersDataAdapter
        Return dataAdapterFactory.GetLettersDataAdapter()
    End Function
    Public Function GetItemsDataAdapter() As IItemsDataAdapter Implements IDataAdapterFactory.GetItemsDataAdapter
        Return dataAdapterFactory.GetItemsDataAdapter()
    End Function
    Public Function GetInvoicesItemsDataAdapter() As IInvoicesItemsDataAdapter Implements IDataAdapterFactory.GetInvoicesItemsDataAdapter
        Return dataAdapterFactory.GetInvoicesItemsDataAdapter()
    End Function
    ''' <summary>
    ''' GetInvoicesItemsDataAdapter, GetItemsDataAdapter and this method have similar names but
    ''' return three different interfaces. If two of their bodies were swapped, the compiler would
    ''' reject the mismatched return type.
    ''' </summary>
    Public Function GetInvoiceDetailsDataAdapter() As IInvoiceDetailsDataAdapter Implements IDataAdapterFactory.GetInvoiceDetailsDataAdapter
        Return dataAdapterFactory.GetInvoiceDetailsDataAdapter()
    End Function
    Public Function GetInsuranceTypeDataAdapter() As IInsuranceTypeDataAdapter Implements IDataAdapterFactory.GetInsuranceTypeDataAdapter
        Return dataAdapterFactory.GetInsuranceTypeDataAdapter()
    End Function
    Public Function GetHealthFundDataAdapter() As IHealthFundDataAdapter Implements IDataAdapterFactory.GetHealthFundDataAdapter
        Return dataAdapterFactory.GetHealthFundDataAdapter()
    End Function
    ''' <summary>
    ''' This class adds no grouping or coordination between related adapters. This method and the
    ''' two general-ledger forwards after it each go straight to the inner factory. Any shared
    ''' connection or transaction between the adapters they return exists only if the inner factory
    ''' provides it.
    ''' </summary>
    Public Function GetGeneralLedgerPaymentDataAdapter() As IGeneralLedgerPaymentDataAdapter Implements IDataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
        Return dataAdapterFactory.GetGeneralLedgerPaymentDataAdapter()
    End Function
    Public Function GetGeneralLedgerNextIDDataAdapter() As IGeneralLedgerNextIDDataAdapter Implements IDataAdapterFactory.GetGeneralLedgerNextIDDataAdapter
        Return dataAdapterFactory.GetGeneralLedgerNextIDDataAdapter()
    End Function
    Public Function GetGeneralLedgerDataAdapter() As IGeneralLedgerDataAdapter Implements IDataAdapterFactory.GetGeneralLedgerDataAdapter
        Return dataAdapterFactory.GetGeneralLedgerDataAdapter()
    End Function
    Public Function GetFoodGroupsDataAdapter() As IFoodGroupsDataAdapter Implements IDataAdapterFactory.GetFoodGroupsDataAdapter
        Return dataAdapterFactory.GetFoodGroupsDataAdapter()
    End Function
    Public Function GetFoodCategoryDataAdapter() As IFoodCategoryDataAdapter Implements IDataAdapterFactory.GetFoodCategoryDataAdapter
        Return dataAdapterFactory.GetFoodCategoryDataAdapter()
    End Function
    Public Function GetFoodAnalysisDataAdapter() As IFoodAnalysisDataAdapter Implements IDataAdapterFactory.GetFoodAnalysisDataAdapter
        Return dataAdapterFactory.GetFoodAnalysisDataAdapter()
    End Function
    Public Function GetFoodDataAdapter() As IFoodDataAdapter Implements IDataAdapterFactory.GetFoodDataAdapter
        Return dataAdapterFactory.GetFoodDataAdapter()
    End Function
    Public Function GetEthnicityDataAdapter() As IEthnicityDataAdapter Implements IDataAdapterFactory.GetEthnicityDataAdapter
        Return dataAdapterFactory.GetEthnicityDataAdapter()
    End Function
    Public Function GetEmailDataAdapter() As IEmailDataAdapter Implements IDataAdapterFactory.GetEmailDataAdapter
        Return dataAdapterFactory.GetEmailDataAdapter()
    End Function
    Public Function GetDBOptionsDataAdapter() As IDBOptionsDataAdapter Implements IDataAdapterFactory.GetDBOptionsDataAdapter
        Return dataAdapterFactory.GetDBOptionsDataAdapter()
    End Function
    Public Function GetDBFieldMappingDataAdapter() As IDBFieldMappingDataAdapter Implements IDataAdapterFactory.GetDBFieldMappingDataAdapter
        Return dataAdapterFactory.GetDBFieldMappingDataAdapter()
    End Function
    Public Function GetCreditCardTypesDataAdapter() As ICreditCardTypesDataAdapter Implements IDataAdapterFactory.GetCreditCardTypesDataAdapter
        Return dataAdapterFactory.GetCreditCardTypesDataAdapter()
    End Function
    Public Function GetCountriesDataAdapter() As ICountriesDataAdapter Implements IDataAdapterFactory.GetCountriesDataAdapter
        Return dataAdapterFactory.GetCountriesDataAdapter()
    End Function
    Public Function GetContactTypesDataAdapter() As IContactTypesDataAdapter Implements IDataAdapterFactory.GetContactTypesDataAdapter
        Return dataAdapterFactory.GetContactTypesDataAdapter()
    End Function
    Public Function GetContactsDataAdapter() As IContactsDataAdapter Implements IDataAdapterFactory.GetContactsDataAdapter
        Return dataAdapterFactory.GetContactsDataAdapter()
    End Function
    Public Function GetConsultationDataAdapter() As IConsultationDataAdapter Implements IDataAdapterFactory.GetConsultationDataAdapter
        Return dataAdapterFactory.GetConsultationDataAdapter()
    End Function
    Public Function GetClientSupplementsDataAdapter() As IClientSupplementsDataAdapter Implements IDataAdapterFactory.GetClientSupplementsDataAdapter
        Return dataAdapterFactory.GetClientSupplementsDataAdapter()
    End Function
    Public Function GetClientMedicationsDataAdapter() As IClientMedicationsDataAdapter Implements IDataAdapterFactory.GetClientMedicationsDataAdapter
        Return dataAdapterFactory.GetClientMedicationsDataAdapter()
    End Function
    Public Function GetClientMedicalConditionsDataAdapter() As IClientMedicalConditionsDataAdapter Implements IDataAdapterFactory.GetClientMedicalConditionsDataAdapter
        Return dataAdapterFactory.GetClientMedicalConditionsDataAdapter()
    End Function
    Public Function GetClientHistoryDataAdapter() As IClientHistoryDataAdapter Implements IDataAdapterFactory.GetClientHistoryDataAdapter
        Return dataAdapterFactory.GetClientHistoryDataAdapter()
    End Function
    Public Function GetClientFoodAnalysisDataAdapter() As IClientFoodAnalysisDataAdapter Implements IDataAdapterFactory.GetClientFoodAnalysisDataAdapter
        Return dataAdapterFactory.GetClientFoodAnalysisDataAdapter()
    End Function
    Public Function GetClientEntryTypeDataAdapter() As IClientEntryTypeDataAdapter Implements IDataAdapterFactory.GetClientEntryTypeDataAdapter
        Return dataAdapterFactory.GetClientEntryTypeDataAdapter()
    End Function
    Public Function GetClientDetailsDataAdapter() As IClientDetailsDataAdapter Implements IDataAdapterFactory.GetClientDetailsDataAdapter
        Return dataAdapterFactory.GetClientDetailsDataAdapter()
    End Function
    ''' <summary>
    ''' GetClientDataAdapter and the Client-prefixed forwards around it are independent of each
    ''' other. Calling one does not prepare or affect another here, because the only state this
    ''' class keeps is the inner factory reference.
    ''' </summary>
    Public Function GetClientDataAdapter() As IClientDataAdapter Implements IDataAdapterFactory.GetClientDataAdapter
        Return dataAdapterFactory.GetClientDataAdapter()
    End Function
    Public Function GetCancellationReasonDataAdapter() As ICancellationReasonDataAdapter Implements IDataAdapterFactory.GetCancellationReasonDataAdapter
        Return dataAdapterFactory.GetCancellationReasonDataAdapter()
    End Function
    Public Function GetCalendarVisibilityDataAdapter() As ICalendarVisibilityDataAdapter Implements IDataAdapterFactory.GetCalendarVisibilityDataAdapter
        Return dataAdapterFactory.GetCalendarVisibilityDataAdapter()
    End Function
    Public Function GetBenefitTypeDataAdapter() As IBenefitTypeDataAdapter Implements IDataAdapterFactory.GetBenefitTypeDataAdapter
        Return dataAdapterFactory.GetBenefitTypeDataAdapter()
    End Function
    Public Function GetAuditLogDataAdapter() As IAuditLogDataAdapter Implements IDataAdapterFactory.GetAuditLogDataAdapter
        Return dataAdapterFactory.GetAuditLogDataAdapter()
    End Function
    Public Function GetAppointmentsDataAdapter() As IAppointmentsDataAdapter Implements IDataAdapterFactory.GetAppointmentsDataAdapter
        Return dataAdapterFactory.GetAppointmentsDataAdapter()
    End Function
    Public Function GetAppointmentAlterationsDataAdapter() As IAppointmentAlterationsDataAdapter Implements IDataAdapterFactory.GetAppointmentAlterationsDataAdapter
        Return dataAdapterFactory.GetAppointmentAlterationsDataAdapter()
    End Function
    Public Function GetAddressTypeDataAdapter() As IAddressTypeDataAdapter Implements IDataAdapterFactory.GetAddressTypeDataAdapter
        Return dataAdapterFactory.GetAddressTypeDataAdapter()
    End Function
    Public Function GetAddressDataAdapter() As IAddressDataAdapter Implements IDataAdapterFactory.GetAddressDataAdapter
        Return dataAdapterFactory.GetAddressDataAdapter()
    End Function
    Public Function GetAccountDataAdapter() As IAccountDataAdapter Implements IDataAdapterFactory.GetAccountDataAdapter
        Return dataAdapterFactory.GetAccountDataAdapter()
    End Function
    Public Function GetAccessLevelsDataAdapter() As IAccessLevelsDataAdapter Implements IDataAdapterFactory.GetAccessLevelsDataAdapter
        Return dataAdapterFactory.GetAccessLevelsDataAdapter()
    End Function
    ''' <summary>
    ''' The underscore in this name and in GetdpPsych_MHS_ProgressReportDataAdapter is an ordinary
    ''' identifier character, not a VB line continuation. A continuation needs a space before it, so
    ''' these names are read as single identifiers.
    ''' </summary>
    Public Function GetPaymentPrint_PayOnlyDataAdapter() As IPaymentPrint_PayOnlyDataAdapter Implements IDataAdapterFactory.GetPaymentPrint_PayOnlyDataAdapter
        Return dataAdapterFactory.GetPaymentPrint_PayOnlyDataAdapter()
    End Function
    Public Function GetPaymentPrintDataAdapter() As IPaymentPrintDataAdapter Implements IDataAdapterFactory.GetPaymentPrintDataAdapter
        Return dataAdapterFactory.GetPaymentPrintDataAdapter()
    End Function
    ''' <summary>
    ''' The numbered print adapters are separate interface members with separate return types, not
    ''' an indexed family. No method here takes a number and picks among them, so adding another one
    ''' means adding a new interface member and a new forward like this one.
    ''' </summary>
    Public Function GetInvoicePrint9DataAdapter() As IInvoicePrint9DataAdapter Implements IDataAdapterFactory.GetInvoicePrint9DataAdapter
        Return dataAdapterFactory.GetInvoicePrint9DataAdapter()
    End Function
    Public Function GetInvoicePrint8DataAdapter() As IInvoicePrint8DataAdapter Implements IDataAdapterFactory.GetInvoicePrint8DataAdapter
        Return dataAdapterFactory.GetInvoicePrint8DataAdapter()
    End Function
    Public Function GetInvoicePrint7DataAdapter() As IInvoicePrint7DataAdapter Implements IDataAdapterFactory.GetInvoicePrint7DataAdapter
        Return dataAdapterFactory.GetInvoicePrint7DataAdapter()
    End Function
    Public Function GetInvoicePrint6DataAdapter() As IInvoicePrint6DataAdapter Implements IDataAdapterFactory.GetInvoicePrint6DataAdapter
        Return dataAdapterFactory.GetInvoicePrint6DataAdapter()
    End Function
    Public Function GetInvoicePrint5DataAdapter() As IInvoicePrint5DataAdapter Implements IDataAdapterFactory.GetInvoicePrint5DataAdapter
        Return dataAdapterFactory.GetInvoicePrint5DataAdapter()
    End Function
    Public Function GetInvoicePrint4DataAdapter() As IInvoicePrint4DataAdapter Implements IDataAdapterFactory.GetInvoicePrint4DataAdapter
        Return dataAdapterFactory.GetInvoicePrint4DataAdapter()
    End Function
    Public Function GetInvoicePrint3DataAdapter() As IInvoicePrint3DataAdapter Implements IDataAdapterFactory.GetInvoicePrint3DataAdapter
        Return dataAdapterFactory.GetInvoicePrint3DataAdapter()
    End Function
    Public Function GetInvoicePrint2DataAdapter() As IInvoicePrint2DataAdapter Implements IDataAdapterFactory.GetInvoicePrint2DataAdapter
        Return dataAdapterFactory.GetInvoicePrint2DataAdapter()
    End Function
    Public Function GetInvoicePrint1DataAdapter() As IInvoicePrint1DataAdapter Implements IDataAdapterFactory.GetInvoicePrint1DataAdapter
        Return dataAdapterFactory.GetInvoicePrint1DataAdapter()
    End Function
    ''' <summary>
    ''' GetInvoicePrintDataAdapter has no number and returns its own interface type, distinct from
    ''' each numbered one above. Callers choose the exact member they need; the wrapper does no
    ''' fallback from one to another.
    ''' </summary>
    Public Function GetInvoicePrintDataAdapter() As IInvoicePrintDataAdapter Implements IDataAdapterFactory.GetInvoicePrintDataAdapter
        Return dataAdapterFactory.GetInvoicePrintDataAdapter()
    End Function
    Public Function GetInvoicePaymentPrintLocationDataAdapter() As IInvoicePaymentPrintLocationDataAdapter Implements IDataAdapterFactory.GetInvoicePaymentPrintLocationDataAdapter
        Return dataAdapterFactory.GetInvoicePaymentPrintLocationDataAdapter()
    End Function
    ''' <summary>
    ''' The lowercase "dp" is part of these member names. VB matches identifiers without regard to
    ''' case, so the Implements clause would still bind if its casing differed from the interface
    ''' declaration. The spelling itself must still be the same.
    ''' </summary>
    Public Function GetdpUserPasswordDataAdapter() As IdpUserPasswordDataAdapter Implements IDataAdapterFactory.GetdpUserPasswordDataAdapter
        Return dataAdapterFactory.GetdpUserPasswordDataAdapter()
    End Function
    Public Function GetdpUserListDataAdapter() As IdpUserListDataAdapter Implements IDataAdapterFactory.GetdpUserListDataAdapter
        Return dataAdapterFactory.GetdpUserListDataAdapter()
    End Function
    Public Function GetdpTransactionsByStartDateEndDateDataAdapter() As IdpTransactionsByStartDateEndDateDataAdapter Implements IDataAdapterFactory.GetdpTransactionsByStartDateEndDateDataAdapter
        Return dataAdapterFactory.GetdpTransactionsByStartDateEndDateDataAdapter()
    End Function
    Public Function GetdpTransactionsByClientGUIDDataAdapter() As IdpTransactionsByClientGUIDDataAdapter Implements IDataAdapterFactory.GetdpTransactionsByClientGUIDDataAdapter
        Return dataAdapterFactory.GetdpTransactionsByClientGUIDDataAdapter()
    End Function
    Public Function GetdpThirdPartyBillersDataAdapter() As IdpThirdPartyBillersDataAdapter Implements IDataAdapterFactory.GetdpThirdPartyBillersDataAdapter
        Return dataAdapterFactory.GetdpThirdPartyBillersDataAdapter()
    End Function
    Public Function GetdpSMSResultsDataAdapter() As IdpSMSResultsDataAdapter Implements IDataAdapterFactory.GetdpSMSResultsDataAdapter
        Return dataAdapterFactory.GetdpSMSResultsDataAdapter()
    End Function
    Public Function GetdpSaleableItemsDataAdapter() As IdpSaleableItemsDataAdapter Implements IDataAdapterFactory.GetdpSaleableItemsDataAdapter
        Return dataAdapterFactory.GetdpSaleableItemsDataAdapter()
    End Function
    Public Function GetdpReferralListDataAdapter() As IdpReferralListDataAdapter Implements IDataAdapterFactory.GetdpReferralListDataAdapter
        Return dataAdapterFactory.GetdpReferralListDataAdapter()
    End Function
    Public Function GetdpPsych_MHS_ProgressReportDataAdapter() As IdpPsych_MHS_ProgressReportDataAdapter Implements IDataAdapterFactory.GetdpPsych_MHS_ProgressReportDataAdapter
        Return dataAdapterFactory.GetdpPsych_MHS_ProgressReportDataAdapter()
    End Function
    Public Function GetdpPractitionerListDataAdapter() As IdpPractitionerListDataAdapter Implements IDataAdapterFactory.GetdpPractitionerListDataAdapter
        Return dataAdapterFactory.GetdpPractitionerListDataAdapter()
    End Function
    Public Function GetdpPaymentSummaryDataAdapter() As IdpPaymentSummaryDataAdapter Implements IDataAdapterFactory.GetdpPaymentSummaryDataAdapter
        Return dataAdapterFactory.GetdpPaymentSummaryDataAdapter()
    End Function
    Public Function GetdpOpenInvoicesDataAdapter() As IdpOpenInvoicesDataAdapter Implements IDataAdapterFactory.GetdpOpenInvoicesDataAdapter
        Return dataAdapterFactory.GetdpOpenInvoicesDataAdapter()
    End Function
    Public Function GetdpNotesDataAdapter() As IdpNotesDataAdapter Implements IDataAdapterFactory.GetdpNotesDataAdapter
        Return dataAdapterFactory.GetdpNotesDataAdapter()
    End Function
    Public Function GetdpItemSalesReportDataAdapter() As IdpItemSalesReportDataAdapter Implements IDataAdapterFactory.GetdpItemSalesReportDataAdapter
        Return dataAdapterFactory.GetdpItemSalesReportDataAdapter()
    End Function
    Public Function GetdpInvoiceListDataAdapter() As IdpInvoiceListDataAdapter Implements IDataAdapterFactory.GetdpInvoiceListDataAdapter
        Return dataAdapterFactory.GetdpInvoiceListDataAdapter()
    End Function
    Public Function GetdpHonosDataAdapter() As IdpHonosDataAdapter Implements IDataAdapterFactory.GetdpHonosDataAdapter
        Return dataAdapterFactory.GetdpHonosDataAdapter()
    End Function
    Public Function GetdpGLSearchDataAdapter() As IdpGLSearchDataAdapter Implements IDataAdapterFactory.GetdpGLSearchDataAdapter
        Return dataAdapterFactory.GetdpGLSearchDataAdapter()
    End Function
    Public Function GetdpGeneralLedgerPaymentsDataAdapter() As IdpGeneralLedgerPaymentsDataAdapter Implements IDataAdapterFactory.GetdpGeneralLedgerPaymentsDataAdapter
        Return dataAdapterFactory.GetdpGeneralLedgerPaymentsDataAdapter()
    End Function
    Public Function GetdpDietChartsDataAdapter() As IdpDietChartsDataAdapter Implements IDataAdapterFactory.GetdpDietChartsDataAdapter
        Return dataAdapterFactory.GetdpDietChartsDataAdapter()
    End Function
    Public Function GetdpDefaultSMSMessageDataAdapter() As IdpDefaultSMSMessageDataAdapter Implements IDataAdapterFactory.GetdpDefaultSMSMessageDataAdapter
        Return dataAdapterFactory.GetdpDefaultSMSMessageDataAdapter()
    End Function
    Public Function GetdpDefaultEmailMessageDataAdapter() As IdpDefaultEmailMessageDataAdapter Implements IDataAdapterFactory.GetdpDefaultEmailMessageDataAdapter
        Return dataAdapterFactory.GetdpDefaultEmailMessageDataAdapter()
    End Function
    Public Function GetdpDASSDataAdapter() As IdpDASSDataAdapter Implements IDataAdapterFactory.GetdpDASSDataAdapter
        Return dataAdapterFactory.GetdpDASSDataAdapter()
    End Function
    Public Function GetdpConsultationItemsDataAdapter() As IdpConsultationItemsDataAdapter Implements IDataAdapterFactory.GetdpConsultationItemsDataAdapter
        Return dataAdapterFactory.GetdpConsultationItemsDataAdapter()
    End Function
    ''' <summary>
    ''' Forwarding adds only one interface call per request, and this class allocates nothing. A
    ''' caller that fetches an adapter over and over pays only what the inner factory charges to
    ''' hand one out.
    ''' </summary>
    Public Function GetdpClientSearchDataAdapter() As IdpClientSearchDataAdapter Implements IDataAdapterFactory.GetdpClientSearchDataAdapter
        Return dataAdapterFactory.GetdpClientSearchDataAdapter()
    End Function
    Public Function GetdpClientReportsDataAdapter() As IdpClientReportsDataAdapter Implements IDataAdapterFactory.GetdpClientReportsDataAdapter
        Return dataAdapterFactory.GetdpClientReportsDataAdapter()
    End Function
    Public Function GetdpClientReferralsDataAdapter() As IdpClientReferralsDataAdapter Implements IDataAdapterFactory.GetdpClientReferralsDataAdapter
        Return dataAdapterFactory.GetdpClientReferralsDataAdapter()
    End Function
    Public Function GetdpClientListDataAdapter() As IdpClientListDataAdapter Implements IDataAdapterFactory.GetdpClientListDataAdapter
        Return dataAdapterFactory.GetdpClientListDataAdapter()
    End Function
    Public Function GetdpClientLetterDataDataAdapter() As IdpClientLetterDataDataAdapter Implements IDataAdapterFactory.GetdpClientLetterDataDataAdapter
        Return dataAdapterFactory.GetdpClientLetterDataDataAdapter()
    End Function
    Public Function GetdpClientInvoicesDataAdapter() As IdpClientInvoicesDataAdapter Implements IDataAdapterFactory.GetdpClientInvoicesDataAdapter
        Return dataAdapterFactory.GetdpClientInvoicesDataAdapter()
    End Function
    Public Function GetdpClientExportDataAdapter() As IdpClientExportDataAdapter Implements IDataAdapterFactory.GetdpClientExportDataAdapter
        Return dataAdapterFactory.GetdpClientExportDataAdapter()
    End Function
    Public Function GetdpClientEmailsDataAdapter() As IdpClientEmailsDataAdapter Implements IDataAdapterFactory.GetdpClientEmailsDataAdapter
        Return dataAdapterFactory.GetdpClientEmailsDataAdapter()
    End Function
    Public Function GetdpClientContactsDataAdapter() As IdpClientContactsDataAdapter Implements IDataAdapterFactory.GetdpClientContactsDataAdapter
        Return dataAdapterFactory.GetdpClientContactsDataAdapter()
    End Function
    Public Function GetdpClientBirthdaysDataAdapter() As IdpClientBirthdaysDataAdapter Implements IDataAdapterFactory.GetdpClientBirthdaysDataAdapter
        Return dataAdapterFactory.GetdpClientBirthdaysDataAdapter()
    End Function
    Public Function GetdpClientAppointmentsDataAdapter() As IdpClientAppointmentsDataAdapter Implements IDataAdapterFactory.GetdpClientAppointmentsDataAdapter
        Return dataAdapterFactory.GetdpClientAppointmentsDataAdapter()
    End Function
    Public Function GetdpClientAddressExportDataAdapter() As IdpClientAddressExportDataAdapter Implements IDataAdapterFactory.GetdpClientAddressExportDataAdapter
        Return dataAdapterFactory.GetdpClientAddressExportDataAdapter()
    End Function
    Public Function GetdpClientAddressDataAdapter() As IdpClientAddressDataAdapter Implements IDataAdapterFactory.GetdpClientAddressDataAdapter
        Return dataAdapterFactory.GetdpClientAddressDataAdapter()
    End Function
    Public Function GetdpAppointmentSummaryReportDataAdapter() As IdpAppointmentSummaryReportDataAdapter Implements IDataAdapterFactory.GetdpAppointmentSummaryReportDataAdapter
        Return dataAdapterFactory.GetdpAppointmentSummaryReportDataAdapter()
    End Function
    Public Function GetdpAppointmentsNotInvoicedDataAdapter() As IdpAppointmentsNotInvoicedDataAdapter Implements IDataAdapterFactory.GetdpAppointmentsNotInvoicedDataAdapter
        Return dataAdapterFactory.GetdpAppointmentsNotInvoicedDataAdapter()
    End Function
    Public Function GetdpAppointmentsByPractitionerDateDataAdapter() As IdpAppointmentsByPractitionerDateDataAdapter Implements IDataAdapterFactory.GetdpAppointmentsByPractitionerDateDataAdapter
        Return dataAdapterFactory.GetdpAppointmentsByPractitionerDateDataAdapter()
    End Function
    ''' <summary>
    ''' This body calls the same member that its Implements clause names. GetAppointmentsDataAdapter
    ''' above returns a different interface, so the compiler would catch an accidental swap between
    ''' the two calls.
    ''' </summary>
    Public Function GetdpAppointmentsDataAdapter() As IdpAppointmentsDataAdapter Implements IDataAdapterFactory.GetdpAppointmentsDataAdapter
        Return dataAdapterFactory.GetdpAppointmentsDataAdapter()
    End Function
    Public Function GetdpAppointmentRemindersAllDataAdapter() As IdpAppointmentRemindersAllDataAdapter Implements IDataAdapterFactory.GetdpAppointmentRemindersAllDataAdapter
        Return dataAdapterFactory.GetdpAppointmentRemindersAllDataAdapter()
    End Function
    Public Function GetdpAppointmentClientsDataAdapter() As IdpAppointmentClientsDataAdapter Implements IDataAdapterFactory.GetdpAppointmentClientsDataAdapter
        Return dataAdapterFactory.GetdpAppointmentClientsDataAdapter()
    End Function
    Public Function GetdpAccountItemsDataAdapter() As IdpAccountItemsDataAdapter Implements IDataAdapterFactory.GetdpAccountItemsDataAdapter
        Return dataAdapterFactory.GetdpAccountItemsDataAdapter()
    End Function
    ''' <summary>
    ''' The repeated word "Data" is part of the interface member name and its return type. It must
    ''' be spelled the same way in the Implements clause and in the forwarded call for this to
    ''' compile.
    ''' </summary>
    Public Function GetDoctorLetterDataDataAdapter() As IDoctorLetterDataDataAdapter Implements IDataAdapterFactory.GetDoctorLetterDataDataAdapter
        Return dataAdapterFactory.GetDoctorLetterDataDataAdapter()
    End Function
    ''' <summary>
    ''' Two overloads share this name, and both implement interface members called
    ''' GetDeklaritTransaction. VB pairs each one with the interface overload that has the same
    ''' parameter list, so this parameterless function maps to the parameterless member. The
    ''' Deklarit.Data type is written fully qualified, so this file needs no import for it, but the
    ''' project must reference that library.
    ''' </summary>
    Public Function GetDeklaritTransaction() As Deklarit.Data.IDeklaritTransaction Implements IDataAdapterFactory.GetDeklaritTransaction
        Return dataAdapterFactory.GetDeklaritTransaction()
    End Function
    ''' <summary>
    ''' The level is passed on exactly as given, with no check here. Which IsolationLevel values are
    ''' accepted, and what isolation the parameterless overload above uses instead, are decided by
    ''' the inner factory. System.Data is written out in full because this file does not import that
    ''' namespace.
    ''' </summary>
    Public Function GetDeklaritTransaction(ByVal level As System.Data.IsolationLevel) As Deklarit.Data.IDeklaritTransaction Implements IDataAdapterFactory.GetDeklaritTransaction
        Return dataAdapterFactory.GetDeklaritTransaction(level)
    End Function
End Class
End Namespace
