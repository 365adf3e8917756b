' Builds each data adapter of this layer on request by asking the Enterprise Library Policy
' Injection facade for a new instance of a concrete adapter class. The instance is returned typed
' as that class's interface, so configured call handlers can sit between the caller and the
' adapter. Control runs from the caller to the getter to the static Create call and back, with no
' branching or lookup in between, so the type arguments written in each getter fix which class
' serves which interface. Transactions are made separately with GetDeklaritTransaction, and this
' class does not tie them to any adapter. The two properties at the end read and write Deklarit
' singletons that the whole process shares.
Imports MPBF
Imports MPBF.Interfaces

Namespace MPBF.SQL

    ''' <summary>
    ''' Factory that hands out every data adapter of the SQL Server layer, plus Deklarit
    ''' transactions and the shared configuration. It holds no fields, so one instance behaves the
    ''' same as any other. The adapter getters are Overridable so a subclass can return a different
    ''' implementation of the same interface. Transactions and configuration are not Overridable and
    ''' always go to the Deklarit types named below.
    ''' </summary>
    Public Class SimpleDataAdapterFactory
        Implements IDataAdapterFactory
        Implements Deklarit.Configuration.IConnectedDataAdapterFactory


        ''' <summary>
        ''' Every getter follows this pattern: the concrete adapter is the first type argument and
        ''' the interface the caller sees is the second. Each call constructs a new adapter and a
        ''' new policy proxy around it. Nothing is cached or pooled, so two calls never return the
        ''' same object, and no adapter instance is shared between callers through this factory. A
        ''' caller that needs one adapter across several operations must keep the returned
        ''' reference. Because no constructor arguments are passed, each concrete adapter needs a
        ''' public parameterless constructor. Giving an adapter a required constructor parameter
        ''' breaks its getter at run time, not at compile time.
        ''' </summary>
        Public Overridable Function GetUsersDataAdapter() As IUsersDataAdapter Implements IDataAdapterFactory.GetUsersDataAdapter
            ' The handlers that run around each call come from the Policy Injection configuration
            ' and any handler attributes on the adapter or its interface, not from this line. With
            ' no matching policy, the call goes straight to the adapter. The policies only see
            ' calls made through the returned interface reference. Code that creates the concrete
            ' adapter with New bypasses them.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of UsersDataAdapter, IUsersDataAdapter)()
        End Function

        ''' <summary>
        ''' Calls made through IDataAdapterFactory.GetTitlesDataAdapter reach this method or a
        ''' subclass override, because it is both Overridable and the interface implementation. An
        ''' override may return any ITitlesDataAdapter, whether or not it is proxied.
        ''' </summary>
        Public Overridable Function GetTitlesDataAdapter() As ITitlesDataAdapter Implements IDataAdapterFactory.GetTitlesDataAdapter
            ' No Try surrounds Create, so the factory does not catch an exception raised while
            ' building TitlesDataAdapter or its proxy, such as one from the adapter's constructor
            ' or from invalid policy configuration. That exception reaches the caller of this
            ' getter.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of TitlesDataAdapter, ITitlesDataAdapter)()
        End Function

        ''' <summary>
        ''' The template variables adapter and the templates adapter below are unrelated objects,
        ''' even when requested back to back. Anything that has to span both must be arranged by the
        ''' caller.
        ''' </summary>
        Public Overridable Function GetTemplateVariablesDataAdapter() As ITemplateVariablesDataAdapter Implements IDataAdapterFactory.GetTemplateVariablesDataAdapter
            ' The first type argument is the class that gets built and the second is the static
            ' type handed back. The function's declared return type must be that same interface,
            ' or the Implements clause no longer matches the factory member.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of TemplateVariablesDataAdapter, ITemplateVariablesDataAdapter)()
        End Function

        ''' <summary>
        ''' This getter touches no field of the factory, so concurrent calls share nothing inside
        ''' this class. Whether Create and the adapter's constructor tolerate concurrent use is
        ''' decided by them.
        ''' </summary>
        Public Overridable Function GetTemplatesDataAdapter() As ITemplatesDataAdapter Implements IDataAdapterFactory.GetTemplatesDataAdapter
            ' The factory keeps no reference to the adapter it returns, so it never closes or
            ' disposes it. Anything the adapter holds is the caller's to release.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of TemplatesDataAdapter, ITemplatesDataAdapter)()
        End Function

        ''' <summary>
        ''' Built the same way as every other getter, so the sync adapters receive the same
        ''' configured policies.
        ''' </summary>
        Public Overridable Function GetSyncTableDataAdapter() As ISyncTableDataAdapter Implements IDataAdapterFactory.GetSyncTableDataAdapter
            ' Putting another class that implements ISyncTableDataAdapter in the first type
            ' argument changes the implementation for every caller of this getter without touching
            ' them, because they only ever hold the interface.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of SyncTableDataAdapter, ISyncTableDataAdapter)()
        End Function

        ''' <summary>
        ''' Getters have no required order. This one needs nothing from GetSyncTableDataAdapter or
        ''' any other getter to have run first, because no call leaves state behind in the factory.
        ''' </summary>
        Public Overridable Function GetSyncGroupDataAdapter() As ISyncGroupDataAdapter Implements IDataAdapterFactory.GetSyncGroupDataAdapter
            ' Create is called on the static PolicyInjection facade rather than on an injector
            ' owned by this factory, so every factory instance applies the same policy set.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of SyncGroupDataAdapter, ISyncGroupDataAdapter)()
        End Function

        ''' <summary>
        ''' A subclass that wants to decorate rather than replace can override this getter, call
        ''' MyBase.GetSupplementsDataAdapter and wrap the returned interface. The wrapper then keeps
        ''' the policies the base call attaches.
        ''' </summary>
        Public Overridable Function GetSupplementsDataAdapter() As ISupplementsDataAdapter Implements IDataAdapterFactory.GetSupplementsDataAdapter
            ' Nothing is passed into Create, so the supplements adapter gets no factory reference,
            ' connection or transaction from here. Whatever it needs, it must obtain itself.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of SupplementsDataAdapter, ISupplementsDataAdapter)()
        End Function

        ''' <summary>
        ''' Two calls to this getter yield two separate StateRegionDataAdapter instances, so data
        ''' that one instance holds in memory cannot be seen through the other.
        ''' </summary>
        Public Overridable Function GetStateRegionDataAdapter() As IStateRegionDataAdapter Implements IDataAdapterFactory.GetStateRegionDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of StateRegionDataAdapter, IStateRegionDataAdapter)()
        End Function

        ''' <summary>
        ''' Public members that SnippetsDataAdapter declares but ISnippetsDataAdapter does not are
        ''' out of reach through the returned reference. Add them to the interface if callers need
        ''' them.
        ''' </summary>
        Public Overridable Function GetSnippetsDataAdapter() As ISnippetsDataAdapter Implements IDataAdapterFactory.GetSnippetsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of SnippetsDataAdapter, ISnippetsDataAdapter)()
        End Function

        ''' <summary>
        ''' ServeSizeDataReader, shown earlier, has no getter in this factory, so this factory never
        ''' wraps its reads in Policy Injection. Only ServeSizeDataAdapter is proxied here.
        ''' </summary>
        Public Overridable Function GetServeSizeDataAdapter() As IServeSizeDataAdapter Implements IDataAdapterFactory.GetServeSizeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ServeSizeDataAdapter, IServeSizeDataAdapter)()
        End Function

        ''' <summary>
        ''' VB binds an implementation through its Implements clause, not its method name. Renaming
        ''' this method alone would still leave it implementing
        ''' IDataAdapterFactory.GetServeFrequencyDataAdapter.
        ''' </summary>
        Public Overridable Function GetServeFrequencyDataAdapter() As IServeFrequencyDataAdapter Implements IDataAdapterFactory.GetServeFrequencyDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ServeFrequencyDataAdapter, IServeFrequencyDataAdapter)()
        End Function

        ''' <summary>
        ''' Like every getter, this returns whatever Create returns, with no null check or cast of
        ''' its own. A subclass override that returned Nothing would pass Nothing straight to
        ''' callers.
        ''' </summary>
        Public Overridable Function GetReferrersDataAdapter() As IReferrersDataAdapter Implements IDataAdapterFactory.GetReferrersDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ReferrersDataAdapter, IReferrersDataAdapter)()
        End Function

        ''' <summary>
        ''' ReferralSource, ReferralReason and Referral each have their own interface and class.
        ''' Keep the three pairs distinct: crossing two of them would give a caller an adapter other
        ''' than the one the member name promises, if the types line up at all.
        ''' </summary>
        Public Overridable Function GetReferralSourceDataAdapter() As IReferralSourceDataAdapter Implements IDataAdapterFactory.GetReferralSourceDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ReferralSourceDataAdapter, IReferralSourceDataAdapter)()
        End Function

        ''' <summary>
        ''' Each call builds a fresh ReferralReasonDataAdapter and proxy. Calling the getter inside
        ''' a loop therefore creates one of each per pass, so take the adapter once before the loop
        ''' when the same instance will do.
        ''' </summary>
        Public Overridable Function GetReferralReasonDataAdapter() As IReferralReasonDataAdapter Implements IDataAdapterFactory.GetReferralReasonDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ReferralReasonDataAdapter, IReferralReasonDataAdapter)()
        End Function

        ''' <summary>
        ''' Handlers see the calls a caller makes on the returned IReferralDataAdapter. They do not
        ''' see calls the adapter makes to its own members internally, because those do not go back
        ''' through the proxy.
        ''' </summary>
        Public Overridable Function GetReferralDataAdapter() As IReferralDataAdapter Implements IDataAdapterFactory.GetReferralDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ReferralDataAdapter, IReferralDataAdapter)()
        End Function

        ''' <summary>
        ''' Overriding only this getter in a subclass leaves every other adapter as it was. Each
        ''' getter is an independent override point.
        ''' </summary>
        Public Overridable Function GetProviderDetailsDataAdapter() As IProviderDetailsDataAdapter Implements IDataAdapterFactory.GetProviderDetailsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ProviderDetailsDataAdapter, IProviderDetailsDataAdapter)()
        End Function

        ''' <summary>
        ''' Code written against IPractitionerTypesDataAdapter keeps compiling if a different
        ''' implementing class is later named here, because the concrete type appears only in this
        ''' getter.
        ''' </summary>
        Public Overridable Function GetPractitionerTypesDataAdapter() As IPractitionerTypesDataAdapter Implements IDataAdapterFactory.GetPractitionerTypesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PractitionerTypesDataAdapter, IPractitionerTypesDataAdapter)()
        End Function

        ''' <summary>
        ''' A handler meant for the postcode adapter alone can target PostcodeDataAdapter or
        ''' IPostcodeDataAdapter in the Policy Injection configuration. This getter needs no change
        ''' for that.
        ''' </summary>
        Public Overridable Function GetPostcodeDataAdapter() As IPostcodeDataAdapter Implements IDataAdapterFactory.GetPostcodeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PostcodeDataAdapter, IPostcodeDataAdapter)()
        End Function

        ''' <summary>
        ''' The phone type adapter and the phone adapter below come from separate getters. Getting
        ''' one does not provide the other, so code that needs both calls both.
        ''' </summary>
        Public Overridable Function GetPhoneTypeDataAdapter() As IPhoneTypeDataAdapter Implements IDataAdapterFactory.GetPhoneTypeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PhoneTypeDataAdapter, IPhoneTypeDataAdapter)()
        End Function

        Public Overridable Function GetPhoneDataAdapter() As IPhoneDataAdapter Implements IDataAdapterFactory.GetPhoneDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PhoneDataAdapter, IPhoneDataAdapter)()
        End Function

        ''' <summary>
        ''' An override must keep IPaymentTypesDataAdapter as its return type. VB does not let an
        ''' override narrow the return type to the concrete class.
        ''' </summary>
        Public Overridable Function GetPaymentTypesDataAdapter() As IPaymentTypesDataAdapter Implements IDataAdapterFactory.GetPaymentTypesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PaymentTypesDataAdapter, IPaymentTypesDataAdapter)()
        End Function

        ''' <summary>
        ''' A test can subclass the factory and override this getter to return a stub
        ''' IOccupationsDataAdapter, because callers never see which class stands behind the
        ''' interface.
        ''' </summary>
        Public Overridable Function GetOccupationsDataAdapter() As IOccupationsDataAdapter Implements IDataAdapterFactory.GetOccupationsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of OccupationsDataAdapter, IOccupationsDataAdapter)()
        End Function

        ''' <summary>
        ''' If NutrientsDataAdapter's constructor acquires resources, each call to this getter
        ''' acquires them again, since nothing is reused between calls.
        ''' </summary>
        Public Overridable Function GetNutrientsDataAdapter() As INutrientsDataAdapter Implements IDataAdapterFactory.GetNutrientsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of NutrientsDataAdapter, INutrientsDataAdapter)()
        End Function

        ''' <summary>
        ''' INotesDataAdapter here and IdpNotesDataAdapter further down are different interfaces
        ''' backed by different classes. The two getters cannot stand in for each other.
        ''' </summary>
        Public Overridable Function GetNotesDataAdapter() As INotesDataAdapter Implements IDataAdapterFactory.GetNotesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of NotesDataAdapter, INotesDataAdapter)()
        End Function

        ''' <summary>
        ''' The medications and medical conditions adapters here are separate from the
        ''' ClientMedications and ClientMedicalConditions adapters further down. Each name maps to
        ''' its own class, and nothing here relates them.
        ''' </summary>
        Public Overridable Function GetMedicationsDataAdapter() As IMedicationsDataAdapter Implements IDataAdapterFactory.GetMedicationsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of MedicationsDataAdapter, IMedicationsDataAdapter)()
        End Function

        Public Overridable Function GetMedicalConditionsDataAdapter() As IMedicalConditionsDataAdapter Implements IDataAdapterFactory.GetMedicalConditionsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of MedicalConditionsDataAdapter, IMedicalConditionsDataAdapter)()
        End Function

        Public Overridable Function GetMaritalStatusDataAdapter() As IMaritalStatusDataAdapter Implements IDataAdapterFactory.GetMaritalStatusDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of MaritalStatusDataAdapter, IMaritalStatusDataAdapter)()
        End Function

        ''' <summary>
        ''' Each getter is a single expression with no branching, so the class behind the
        ''' maintenance items adapter cannot vary by configuration, user or database. Only a
        ''' subclass override changes it.
        ''' </summary>
        Public Overridable Function GetMaintenanceItemsDataAdapter() As IMaintenanceItemsDataAdapter Implements IDataAdapterFactory.GetMaintenanceItemsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of MaintenanceItemsDataAdapter, IMaintenanceItemsDataAdapter)()
        End Function

        Public Overridable Function GetLocationsDataAdapter() As ILocationsDataAdapter Implements IDataAdapterFactory.GetLocationsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of LocationsDataAdapter, ILocationsDataAdapter)()
        End Function

        ''' <summary>
        ''' LettersDataAdapter, dpClientLetterDataDataAdapter and DoctorLetterDataDataAdapter are
        ''' three unrelated pairs, each with its own getter. Changing one line leaves the other two
        ''' as they are.
        ''' </summary>
        Public Overridable Function GetLettersDataAdapter() As ILettersDataAdapter Implements IDataAdapterFactory.GetLettersDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of LettersDataAdapter, ILettersDataAdapter)()
        End Function

        ''' <summary>
        ''' Items, InvoicesItems, dpSaleableItems and dpAccountItems are four separate adapter
        ''' pairs. Obtaining one never creates or returns any of the others.
        ''' </summary>
        Public Overridable Function GetItemsDataAdapter() As IItemsDataAdapter Implements IDataAdapterFactory.GetItemsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ItemsDataAdapter, IItemsDataAdapter)()
        End Function

        Public Overridable Function GetInvoicesItemsDataAdapter() As IInvoicesItemsDataAdapter Implements IDataAdapterFactory.GetInvoicesItemsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicesItemsDataAdapter, IInvoicesItemsDataAdapter)()
        End Function

        Public Overridable Function GetInvoiceDetailsDataAdapter() As IInvoiceDetailsDataAdapter Implements IDataAdapterFactory.GetInvoiceDetailsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoiceDetailsDataAdapter, IInvoiceDetailsDataAdapter)()
        End Function

        ''' <summary>
        ''' No getter here takes an argument, so any selection or filtering happens through the
        ''' returned adapter's own members, never when the adapter is created.
        ''' </summary>
        Public Overridable Function GetInsuranceTypeDataAdapter() As IInsuranceTypeDataAdapter Implements IDataAdapterFactory.GetInsuranceTypeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InsuranceTypeDataAdapter, IInsuranceTypeDataAdapter)()
        End Function

        Public Overridable Function GetHealthFundDataAdapter() As IHealthFundDataAdapter Implements IDataAdapterFactory.GetHealthFundDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of HealthFundDataAdapter, IHealthFundDataAdapter)()
        End Function

        ''' <summary>
        ''' GeneralLedgerPayment, GeneralLedgerNextID and GeneralLedger are obtained independently,
        ''' and the factory links none of them to another.
        ''' </summary>
        Public Overridable Function GetGeneralLedgerPaymentDataAdapter() As IGeneralLedgerPaymentDataAdapter Implements IDataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of GeneralLedgerPaymentDataAdapter, IGeneralLedgerPaymentDataAdapter)()
        End Function

        ''' <summary>
        ''' Each call returns a separate wrapped adapter instance. Any coordination between callers
        ''' happens inside the adapter or the database, not here.
        ''' </summary>
        Public Overridable Function GetGeneralLedgerNextIDDataAdapter() As IGeneralLedgerNextIDDataAdapter Implements IDataAdapterFactory.GetGeneralLedgerNextIDDataAdapter
            ' Any value this adapter caches in memory lasts only as long as the caller keeps the
            ' returned reference, because the factory keeps none.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of GeneralLedgerNextIDDataAdapter, IGeneralLedgerNextIDDataAdapter)()
        End Function

        ''' <summary>
        ''' The general ledger adapter here and dpGLSearch and dpGeneralLedgerPayments further down
        ''' are separate pairs. Editing this line does not affect what those getters return.
        ''' </summary>
        Public Overridable Function GetGeneralLedgerDataAdapter() As IGeneralLedgerDataAdapter Implements IDataAdapterFactory.GetGeneralLedgerDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of GeneralLedgerDataAdapter, IGeneralLedgerDataAdapter)()
        End Function

        ''' <summary>
        ''' FoodGroups, FoodCategory, FoodAnalysis and Food each have their own getter. A caller
        ''' that needs several of them gets several unrelated instances, one per call.
        ''' </summary>
        Public Overridable Function GetFoodGroupsDataAdapter() As IFoodGroupsDataAdapter Implements IDataAdapterFactory.GetFoodGroupsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of FoodGroupsDataAdapter, IFoodGroupsDataAdapter)()
        End Function

        Public Overridable Function GetFoodCategoryDataAdapter() As IFoodCategoryDataAdapter Implements IDataAdapterFactory.GetFoodCategoryDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of FoodCategoryDataAdapter, IFoodCategoryDataAdapter)()
        End Function

        Public Overridable Function GetFoodAnalysisDataAdapter() As IFoodAnalysisDataAdapter Implements IDataAdapterFactory.GetFoodAnalysisDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of FoodAnalysisDataAdapter, IFoodAnalysisDataAdapter)()
        End Function

        ''' <summary>
        ''' Each getter's name is the interface name without its leading I, prefixed with Get.
        ''' Keeping that pattern makes it easy to find the getter for a given interface, though the
        ''' compiler enforces only the Implements clause.
        ''' </summary>
        Public Overridable Function GetFoodDataAdapter() As IFoodDataAdapter Implements IDataAdapterFactory.GetFoodDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of FoodDataAdapter, IFoodDataAdapter)()
        End Function

        Public Overridable Function GetEthnicityDataAdapter() As IEthnicityDataAdapter Implements IDataAdapterFactory.GetEthnicityDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of EthnicityDataAdapter, IEthnicityDataAdapter)()
        End Function

        ''' <summary>
        ''' IEmailDataAdapter is separate from the dpDefaultEmailMessage and dpClientEmails adapters
        ''' further down. Changing the pair here does not affect them.
        ''' </summary>
        Public Overridable Function GetEmailDataAdapter() As IEmailDataAdapter Implements IDataAdapterFactory.GetEmailDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of EmailDataAdapter, IEmailDataAdapter)()
        End Function

        ''' <summary>
        ''' The DB prefix is part of these type names. Like every other getter, the method name
        ''' differs from the interface name only by Get in place of the leading I.
        ''' </summary>
        Public Overridable Function GetDBOptionsDataAdapter() As IDBOptionsDataAdapter Implements IDataAdapterFactory.GetDBOptionsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of DBOptionsDataAdapter, IDBOptionsDataAdapter)()
        End Function

        Public Overridable Function GetDBFieldMappingDataAdapter() As IDBFieldMappingDataAdapter Implements IDataAdapterFactory.GetDBFieldMappingDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of DBFieldMappingDataAdapter, IDBFieldMappingDataAdapter)()
        End Function

        ''' <summary>
        ''' Pairing an interface with a class that does not implement it cannot produce an
        ''' ICreditCardTypesDataAdapter, so the type arguments here must stay a matching pair.
        ''' </summary>
        Public Overridable Function GetCreditCardTypesDataAdapter() As ICreditCardTypesDataAdapter Implements IDataAdapterFactory.GetCreditCardTypesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of CreditCardTypesDataAdapter, ICreditCardTypesDataAdapter)()
        End Function

        Public Overridable Function GetCountriesDataAdapter() As ICountriesDataAdapter Implements IDataAdapterFactory.GetCountriesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of CountriesDataAdapter, ICountriesDataAdapter)()
        End Function

        Public Overridable Function GetContactTypesDataAdapter() As IContactTypesDataAdapter Implements IDataAdapterFactory.GetContactTypesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ContactTypesDataAdapter, IContactTypesDataAdapter)()
        End Function

        ''' <summary>
        ''' The contacts adapter and the contact types adapter above are distinct, as is
        ''' dpClientContacts further down. Nothing here shares an instance among them.
        ''' </summary>
        Public Overridable Function GetContactsDataAdapter() As IContactsDataAdapter Implements IDataAdapterFactory.GetContactsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ContactsDataAdapter, IContactsDataAdapter)()
        End Function

        ''' <summary>
        ''' The consultation adapter is separate from dpConsultationItems further down. A caller
        ''' that works with both obtains each through its own getter.
        ''' </summary>
        Public Overridable Function GetConsultationDataAdapter() As IConsultationDataAdapter Implements IDataAdapterFactory.GetConsultationDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ConsultationDataAdapter, IConsultationDataAdapter)()
        End Function

        ''' <summary>
        ''' The Client-prefixed getters that follow each build a separate adapter. The factory does
        ''' not connect any of them to a particular client or to the client adapter itself.
        ''' </summary>
        Public Overridable Function GetClientSupplementsDataAdapter() As IClientSupplementsDataAdapter Implements IDataAdapterFactory.GetClientSupplementsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientSupplementsDataAdapter, IClientSupplementsDataAdapter)()
        End Function

        Public Overridable Function GetClientMedicationsDataAdapter() As IClientMedicationsDataAdapter Implements IDataAdapterFactory.GetClientMedicationsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientMedicationsDataAdapter, IClientMedicationsDataAdapter)()
        End Function

        Public Overridable Function GetClientMedicalConditionsDataAdapter() As IClientMedicalConditionsDataAdapter Implements IDataAdapterFactory.GetClientMedicalConditionsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientMedicalConditionsDataAdapter, IClientMedicalConditionsDataAdapter)()
        End Function

        ''' <summary>
        ''' Because the factory keeps no state, nothing ties a client history adapter from this
        ''' getter to a client details adapter obtained earlier. Any link is carried by the values
        ''' the caller passes to them.
        ''' </summary>
        Public Overridable Function GetClientHistoryDataAdapter() As IClientHistoryDataAdapter Implements IDataAdapterFactory.GetClientHistoryDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientHistoryDataAdapter, IClientHistoryDataAdapter)()
        End Function

        Public Overridable Function GetClientFoodAnalysisDataAdapter() As IClientFoodAnalysisDataAdapter Implements IDataAdapterFactory.GetClientFoodAnalysisDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientFoodAnalysisDataAdapter, IClientFoodAnalysisDataAdapter)()
        End Function

        Public Overridable Function GetClientEntryTypeDataAdapter() As IClientEntryTypeDataAdapter Implements IDataAdapterFactory.GetClientEntryTypeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientEntryTypeDataAdapter, IClientEntryTypeDataAdapter)()
        End Function

        ''' <summary>
        ''' ClientDetailsDataAdapter and ClientDataAdapter below are different classes with
        ''' different interfaces. Asking for one never yields the other.
        ''' </summary>
        Public Overridable Function GetClientDetailsDataAdapter() As IClientDetailsDataAdapter Implements IDataAdapterFactory.GetClientDetailsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientDetailsDataAdapter, IClientDetailsDataAdapter)()
        End Function

        ''' <summary>
        ''' The client adapter is created fresh per call like the others. Pairing it with the client
        ''' detail, history and related adapters in one unit of work needs a transaction from
        ''' GetDeklaritTransaction, because separate Create calls share no state here.
        ''' </summary>
        Public Overridable Function GetClientDataAdapter() As IClientDataAdapter Implements IDataAdapterFactory.GetClientDataAdapter
            ' The call has the same shape as every other getter, so overriding
            ' GetClientDataAdapter is the single place to substitute the client adapter for all
            ' code that goes through the factory.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of ClientDataAdapter, IClientDataAdapter)()
        End Function

        Public Overridable Function GetCancellationReasonDataAdapter() As ICancellationReasonDataAdapter Implements IDataAdapterFactory.GetCancellationReasonDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of CancellationReasonDataAdapter, ICancellationReasonDataAdapter)()
        End Function

        Public Overridable Function GetCalendarVisibilityDataAdapter() As ICalendarVisibilityDataAdapter Implements IDataAdapterFactory.GetCalendarVisibilityDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of CalendarVisibilityDataAdapter, ICalendarVisibilityDataAdapter)()
        End Function

        Public Overridable Function GetBenefitTypeDataAdapter() As IBenefitTypeDataAdapter Implements IDataAdapterFactory.GetBenefitTypeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of BenefitTypeDataAdapter, IBenefitTypeDataAdapter)()
        End Function

        ''' <summary>
        ''' To have a handler run only for the audit log adapter, target AuditLogDataAdapter or its
        ''' interface in configuration. This line stays the same either way.
        ''' </summary>
        Public Overridable Function GetAuditLogDataAdapter() As IAuditLogDataAdapter Implements IDataAdapterFactory.GetAuditLogDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AuditLogDataAdapter, IAuditLogDataAdapter)()
        End Function

        ''' <summary>
        ''' The appointments adapter, the appointment alterations adapter below and the several
        ''' dpAppointments adapters further down are all separate pairs, each with its own getter.
        ''' </summary>
        Public Overridable Function GetAppointmentsDataAdapter() As IAppointmentsDataAdapter Implements IDataAdapterFactory.GetAppointmentsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AppointmentsDataAdapter, IAppointmentsDataAdapter)()
        End Function

        Public Overridable Function GetAppointmentAlterationsDataAdapter() As IAppointmentAlterationsDataAdapter Implements IDataAdapterFactory.GetAppointmentAlterationsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AppointmentAlterationsDataAdapter, IAppointmentAlterationsDataAdapter)()
        End Function

        Public Overridable Function GetAddressTypeDataAdapter() As IAddressTypeDataAdapter Implements IDataAdapterFactory.GetAddressTypeDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AddressTypeDataAdapter, IAddressTypeDataAdapter)()
        End Function

        ''' <summary>
        ''' The address type adapter above and the address adapter here are unrelated instances, as
        ''' are dpClientAddress and dpClientAddressExport further down.
        ''' </summary>
        Public Overridable Function GetAddressDataAdapter() As IAddressDataAdapter Implements IDataAdapterFactory.GetAddressDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AddressDataAdapter, IAddressDataAdapter)()
        End Function

        ''' <summary>
        ''' A test can override this getter to return a stub IAccountDataAdapter without touching
        ''' any caller that receives the adapter through IDataAdapterFactory.
        ''' </summary>
        Public Overridable Function GetAccountDataAdapter() As IAccountDataAdapter Implements IDataAdapterFactory.GetAccountDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AccountDataAdapter, IAccountDataAdapter)()
        End Function


        ''' <summary>
        ''' When adding an adapter, declare the member on IDataAdapterFactory and implement it here
        ''' with the matching Implements clause. Otherwise the class no longer satisfies the
        ''' interface and does not compile.
        ''' </summary>
        Public Overridable Function GetAccessLevelsDataAdapter() As IAccessLevelsDataAdapter Implements IDataAdapterFactory.GetAccessLevelsDataAdapter
            ' AccessLevelsDataAdapter must implement IAccessLevelsDataAdapter for Create to return
            ' it as that interface. The two names being similar proves nothing on its own.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of AccessLevelsDataAdapter, IAccessLevelsDataAdapter)()
        End Function

        ''' <summary>
        ''' The print adapters are wrapped like the others, so the configured policies also apply to
        ''' print-time reads.
        ''' </summary>
        Public Overridable Function GetPaymentPrint_PayOnlyDataAdapter() As IPaymentPrint_PayOnlyDataAdapter Implements IDataAdapterFactory.GetPaymentPrint_PayOnlyDataAdapter
            ' PaymentPrint_PayOnly and PaymentPrint below are separate pairs. The underscore is
            ' part of the type names, so it must match exactly in the method name, the Implements
            ' target and both type arguments.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PaymentPrint_PayOnlyDataAdapter, IPaymentPrint_PayOnlyDataAdapter)()
        End Function

        ''' <summary>
        ''' This getter takes no level, number or flag, so the choice between the PaymentPrint and
        ''' PaymentPrint_PayOnly adapters is made by which getter the caller calls.
        ''' </summary>
        Public Overridable Function GetPaymentPrintDataAdapter() As IPaymentPrintDataAdapter Implements IDataAdapterFactory.GetPaymentPrintDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of PaymentPrintDataAdapter, IPaymentPrintDataAdapter)()
        End Function

        ''' <summary>
        ''' The numbered print adapters are distinct interface and class pairs, each with its own
        ''' getter. Keep the number in the method name, the concrete type and the interface
        ''' identical when editing one of them.
        ''' </summary>
        Public Overridable Function GetInvoicePrint9DataAdapter() As IInvoicePrint9DataAdapter Implements IDataAdapterFactory.GetInvoicePrint9DataAdapter
            ' A request for print adapter 9 builds only InvoicePrint9DataAdapter. No other
            ' numbered adapter is created or consulted on the way.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint9DataAdapter, IInvoicePrint9DataAdapter)()
        End Function

        ''' <summary>
        ''' Nothing here falls back from one number to another. Asking for 8 always builds
        ''' InvoicePrint8DataAdapter unless a subclass overrides this member.
        ''' </summary>
        Public Overridable Function GetInvoicePrint8DataAdapter() As IInvoicePrint8DataAdapter Implements IDataAdapterFactory.GetInvoicePrint8DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint8DataAdapter, IInvoicePrint8DataAdapter)()
        End Function

        Public Overridable Function GetInvoicePrint7DataAdapter() As IInvoicePrint7DataAdapter Implements IDataAdapterFactory.GetInvoicePrint7DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint7DataAdapter, IInvoicePrint7DataAdapter)()
        End Function

        ''' <summary>
        ''' Numbers 9 through 1 are not derived from a parameter. A caller that picks a print layout
        ''' by number has to map that number to the matching getter itself.
        ''' </summary>
        Public Overridable Function GetInvoicePrint6DataAdapter() As IInvoicePrint6DataAdapter Implements IDataAdapterFactory.GetInvoicePrint6DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint6DataAdapter, IInvoicePrint6DataAdapter)()
        End Function

        Public Overridable Function GetInvoicePrint5DataAdapter() As IInvoicePrint5DataAdapter Implements IDataAdapterFactory.GetInvoicePrint5DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint5DataAdapter, IInvoicePrint5DataAdapter)()
        End Function

        Public Overridable Function GetInvoicePrint4DataAdapter() As IInvoicePrint4DataAdapter Implements IDataAdapterFactory.GetInvoicePrint4DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint4DataAdapter, IInvoicePrint4DataAdapter)()
        End Function

        ''' <summary>
        ''' Overriding the getter for one number, such as 3, replaces only that adapter. The other
        ''' numbered getters still return their own classes.
        ''' </summary>
        Public Overridable Function GetInvoicePrint3DataAdapter() As IInvoicePrint3DataAdapter Implements IDataAdapterFactory.GetInvoicePrint3DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint3DataAdapter, IInvoicePrint3DataAdapter)()
        End Function

        Public Overridable Function GetInvoicePrint2DataAdapter() As IInvoicePrint2DataAdapter Implements IDataAdapterFactory.GetInvoicePrint2DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint2DataAdapter, IInvoicePrint2DataAdapter)()
        End Function

        ''' <summary>
        ''' InvoicePrint1DataAdapter is not the same as the unnumbered InvoicePrintDataAdapter
        ''' below. Each has its own interface and getter.
        ''' </summary>
        Public Overridable Function GetInvoicePrint1DataAdapter() As IInvoicePrint1DataAdapter Implements IDataAdapterFactory.GetInvoicePrint1DataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrint1DataAdapter, IInvoicePrint1DataAdapter)()
        End Function

        ''' <summary>
        ''' The unnumbered InvoicePrintDataAdapter is a pair in its own right, not a default for the
        ''' numbered ones, and nothing here chooses between them.
        ''' </summary>
        Public Overridable Function GetInvoicePrintDataAdapter() As IInvoicePrintDataAdapter Implements IDataAdapterFactory.GetInvoicePrintDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePrintDataAdapter, IInvoicePrintDataAdapter)()
        End Function

        ''' <summary>
        ''' The payment print location adapter is built per call like every other. It shares no
        ''' instance with the locations adapter or the print adapters above.
        ''' </summary>
        Public Overridable Function GetInvoicePaymentPrintLocationDataAdapter() As IInvoicePaymentPrintLocationDataAdapter Implements IDataAdapterFactory.GetInvoicePaymentPrintLocationDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of InvoicePaymentPrintLocationDataAdapter, IInvoicePaymentPrintLocationDataAdapter)()
        End Function

        ''' <summary>
        ''' The getters from here on follow the same create-and-wrap pattern. Their names are kept
        ''' exactly as the interface members declare them, including the lower-case prefix, because
        ''' the Implements clauses bind by those names.
        ''' </summary>
        Public Overridable Function GetdpUserPasswordDataAdapter() As IdpUserPasswordDataAdapter Implements IDataAdapterFactory.GetdpUserPasswordDataAdapter
            ' VB compares identifiers without regard to case, so a second type differing from
            ' dpUserPasswordDataAdapter only by the case of its first letter would clash with it
            ' rather than exist beside it.
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpUserPasswordDataAdapter, IdpUserPasswordDataAdapter)()
        End Function

        ''' <summary>
        ''' The user list adapter and the user password adapter above are independent instances.
        ''' Neither getter reads from or hands its adapter to the other.
        ''' </summary>
        Public Overridable Function GetdpUserListDataAdapter() As IdpUserListDataAdapter Implements IDataAdapterFactory.GetdpUserListDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpUserListDataAdapter, IdpUserListDataAdapter)()
        End Function

        ''' <summary>
        ''' dpTransactionsByStartDateEndDate and dpTransactionsByClientGUID below are separate
        ''' classes behind separate interfaces. The getter gives no way to pass their query values,
        ''' so those go through the returned adapter.
        ''' </summary>
        Public Overridable Function GetdpTransactionsByStartDateEndDateDataAdapter() As IdpTransactionsByStartDateEndDateDataAdapter Implements IDataAdapterFactory.GetdpTransactionsByStartDateEndDateDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpTransactionsByStartDateEndDateDataAdapter, IdpTransactionsByStartDateEndDateDataAdapter)()
        End Function

        Public Overridable Function GetdpTransactionsByClientGUIDDataAdapter() As IdpTransactionsByClientGUIDDataAdapter Implements IDataAdapterFactory.GetdpTransactionsByClientGUIDDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpTransactionsByClientGUIDDataAdapter, IdpTransactionsByClientGUIDDataAdapter)()
        End Function

        Public Overridable Function GetdpThirdPartyBillersDataAdapter() As IdpThirdPartyBillersDataAdapter Implements IDataAdapterFactory.GetdpThirdPartyBillersDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpThirdPartyBillersDataAdapter, IdpThirdPartyBillersDataAdapter)()
        End Function

        ''' <summary>
        ''' The dp getters follow the same rule as the rest: the class named first must implement
        ''' the interface named second, or Create cannot return it as that interface.
        ''' </summary>
        Public Overridable Function GetdpSMSResultsDataAdapter() As IdpSMSResultsDataAdapter Implements IDataAdapterFactory.GetdpSMSResultsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpSMSResultsDataAdapter, IdpSMSResultsDataAdapter)()
        End Function

        Public Overridable Function GetdpSaleableItemsDataAdapter() As IdpSaleableItemsDataAdapter Implements IDataAdapterFactory.GetdpSaleableItemsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpSaleableItemsDataAdapter, IdpSaleableItemsDataAdapter)()
        End Function

        Public Overridable Function GetdpReferralListDataAdapter() As IdpReferralListDataAdapter Implements IDataAdapterFactory.GetdpReferralListDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpReferralListDataAdapter, IdpReferralListDataAdapter)()
        End Function

        ''' <summary>
        ''' Underscores inside dpPsych_MHS_ProgressReport belong to the type names and must appear
        ''' identically in all four places on these two lines.
        ''' </summary>
        Public Overridable Function GetdpPsych_MHS_ProgressReportDataAdapter() As IdpPsych_MHS_ProgressReportDataAdapter Implements IDataAdapterFactory.GetdpPsych_MHS_ProgressReportDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpPsych_MHS_ProgressReportDataAdapter, IdpPsych_MHS_ProgressReportDataAdapter)()
        End Function

        Public Overridable Function GetdpPractitionerListDataAdapter() As IdpPractitionerListDataAdapter Implements IDataAdapterFactory.GetdpPractitionerListDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpPractitionerListDataAdapter, IdpPractitionerListDataAdapter)()
        End Function

        Public Overridable Function GetdpPaymentSummaryDataAdapter() As IdpPaymentSummaryDataAdapter Implements IDataAdapterFactory.GetdpPaymentSummaryDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpPaymentSummaryDataAdapter, IdpPaymentSummaryDataAdapter)()
        End Function

        ''' <summary>
        ''' The open invoices, invoice list and client invoices dp adapters further down each have
        ''' their own getter. None of them is derived from the others here.
        ''' </summary>
        Public Overridable Function GetdpOpenInvoicesDataAdapter() As IdpOpenInvoicesDataAdapter Implements IDataAdapterFactory.GetdpOpenInvoicesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpOpenInvoicesDataAdapter, IdpOpenInvoicesDataAdapter)()
        End Function

        Public Overridable Function GetdpNotesDataAdapter() As IdpNotesDataAdapter Implements IDataAdapterFactory.GetdpNotesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpNotesDataAdapter, IdpNotesDataAdapter)()
        End Function

        Public Overridable Function GetdpItemSalesReportDataAdapter() As IdpItemSalesReportDataAdapter Implements IDataAdapterFactory.GetdpItemSalesReportDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpItemSalesReportDataAdapter, IdpItemSalesReportDataAdapter)()
        End Function

        Public Overridable Function GetdpInvoiceListDataAdapter() As IdpInvoiceListDataAdapter Implements IDataAdapterFactory.GetdpInvoiceListDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpInvoiceListDataAdapter, IdpInvoiceListDataAdapter)()
        End Function

        ''' <summary>
        ''' A subclass can override any dp getter, this one included, to return a stub for tests
        ''' while the rest of the factory stays unchanged.
        ''' </summary>
        Public Overridable Function GetdpHonosDataAdapter() As IdpHonosDataAdapter Implements IDataAdapterFactory.GetdpHonosDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpHonosDataAdapter, IdpHonosDataAdapter)()
        End Function

        Public Overridable Function GetdpGLSearchDataAdapter() As IdpGLSearchDataAdapter Implements IDataAdapterFactory.GetdpGLSearchDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpGLSearchDataAdapter, IdpGLSearchDataAdapter)()
        End Function

        Public Overridable Function GetdpGeneralLedgerPaymentsDataAdapter() As IdpGeneralLedgerPaymentsDataAdapter Implements IDataAdapterFactory.GetdpGeneralLedgerPaymentsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpGeneralLedgerPaymentsDataAdapter, IdpGeneralLedgerPaymentsDataAdapter)()
        End Function

        ''' <summary>
        ''' Every dp adapter is constructed fresh, so a report built from two calls to the same
        ''' getter uses two unrelated instances.
        ''' </summary>
        Public Overridable Function GetdpDietChartsDataAdapter() As IdpDietChartsDataAdapter Implements IDataAdapterFactory.GetdpDietChartsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpDietChartsDataAdapter, IdpDietChartsDataAdapter)()
        End Function

        Public Overridable Function GetdpDefaultSMSMessageDataAdapter() As IdpDefaultSMSMessageDataAdapter Implements IDataAdapterFactory.GetdpDefaultSMSMessageDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpDefaultSMSMessageDataAdapter, IdpDefaultSMSMessageDataAdapter)()
        End Function

        Public Overridable Function GetdpDefaultEmailMessageDataAdapter() As IdpDefaultEmailMessageDataAdapter Implements IDataAdapterFactory.GetdpDefaultEmailMessageDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpDefaultEmailMessageDataAdapter, IdpDefaultEmailMessageDataAdapter)()
        End Function

        Public Overridable Function GetdpDASSDataAdapter() As IdpDASSDataAdapter Implements IDataAdapterFactory.GetdpDASSDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpDASSDataAdapter, IdpDASSDataAdapter)()
        End Function

        ''' <summary>
        ''' Unlike the other getters, this one writes the interface with its full namespace in both
        ''' the return type and the second type argument. Both must name the same type, or the
        ''' Implements clause and the Create call disagree.
        ''' </summary>
        Public Overridable Function GetdpConsultationItemsDataAdapter() As vellaLix.MPBF.IdpConsultationItemsDataAdapter Implements IDataAdapterFactory.GetdpConsultationItemsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpConsultationItemsDataAdapter, vellaLix.MPBF.IdpConsultationItemsDataAdapter)()
        End Function

        ''' <summary>
        ''' The client search adapter is separate from the client list and client reports adapters
        ''' that follow. Each comes from its own Create call.
        ''' </summary>
        Public Overridable Function GetdpClientSearchDataAdapter() As IdpClientSearchDataAdapter Implements IDataAdapterFactory.GetdpClientSearchDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientSearchDataAdapter, IdpClientSearchDataAdapter)()
        End Function

        Public Overridable Function GetdpClientReportsDataAdapter() As IdpClientReportsDataAdapter Implements IDataAdapterFactory.GetdpClientReportsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientReportsDataAdapter, IdpClientReportsDataAdapter)()
        End Function

        Public Overridable Function GetdpClientReferralsDataAdapter() As IdpClientReferralsDataAdapter Implements IDataAdapterFactory.GetdpClientReferralsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientReferralsDataAdapter, IdpClientReferralsDataAdapter)()
        End Function

        Public Overridable Function GetdpClientListDataAdapter() As IdpClientListDataAdapter Implements IDataAdapterFactory.GetdpClientListDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientListDataAdapter, IdpClientListDataAdapter)()
        End Function

        Public Overridable Function GetdpClientLetterDataDataAdapter() As IdpClientLetterDataDataAdapter Implements IDataAdapterFactory.GetdpClientLetterDataDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientLetterDataDataAdapter, IdpClientLetterDataDataAdapter)()
        End Function

        Public Overridable Function GetdpClientInvoicesDataAdapter() As IdpClientInvoicesDataAdapter Implements IDataAdapterFactory.GetdpClientInvoicesDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientInvoicesDataAdapter, IdpClientInvoicesDataAdapter)()
        End Function

        ''' <summary>
        ''' dpClientExport and dpClientAddressExport are different pairs. Changing which class
        ''' serves one of them leaves the other unchanged.
        ''' </summary>
        Public Overridable Function GetdpClientExportDataAdapter() As IdpClientExportDataAdapter Implements IDataAdapterFactory.GetdpClientExportDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientExportDataAdapter, IdpClientExportDataAdapter)()
        End Function

        Public Overridable Function GetdpClientEmailsDataAdapter() As IdpClientEmailsDataAdapter Implements IDataAdapterFactory.GetdpClientEmailsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientEmailsDataAdapter, IdpClientEmailsDataAdapter)()
        End Function

        Public Overridable Function GetdpClientContactsDataAdapter() As IdpClientContactsDataAdapter Implements IDataAdapterFactory.GetdpClientContactsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientContactsDataAdapter, IdpClientContactsDataAdapter)()
        End Function

        Public Overridable Function GetdpClientBirthdaysDataAdapter() As IdpClientBirthdaysDataAdapter Implements IDataAdapterFactory.GetdpClientBirthdaysDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientBirthdaysDataAdapter, IdpClientBirthdaysDataAdapter)()
        End Function

        ''' <summary>
        ''' dpClientAppointments is distinct from the dpAppointments group below and from the plain
        ''' appointments adapter. Each interface maps to its own class here.
        ''' </summary>
        Public Overridable Function GetdpClientAppointmentsDataAdapter() As IdpClientAppointmentsDataAdapter Implements IDataAdapterFactory.GetdpClientAppointmentsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientAppointmentsDataAdapter, IdpClientAppointmentsDataAdapter)()
        End Function

        Public Overridable Function GetdpClientAddressExportDataAdapter() As IdpClientAddressExportDataAdapter Implements IDataAdapterFactory.GetdpClientAddressExportDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientAddressExportDataAdapter, IdpClientAddressExportDataAdapter)()
        End Function

        Public Overridable Function GetdpClientAddressDataAdapter() As IdpClientAddressDataAdapter Implements IDataAdapterFactory.GetdpClientAddressDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpClientAddressDataAdapter, IdpClientAddressDataAdapter)()
        End Function

        Public Overridable Function GetdpAppointmentSummaryReportDataAdapter() As IdpAppointmentSummaryReportDataAdapter Implements IDataAdapterFactory.GetdpAppointmentSummaryReportDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAppointmentSummaryReportDataAdapter, IdpAppointmentSummaryReportDataAdapter)()
        End Function

        ''' <summary>
        ''' dpAppointmentsNotInvoiced, dpAppointmentsByPractitionerDate and dpAppointments are three
        ''' separate getters. Nothing here selects among them, so the caller names the one it wants.
        ''' </summary>
        Public Overridable Function GetdpAppointmentsNotInvoicedDataAdapter() As IdpAppointmentsNotInvoicedDataAdapter Implements IDataAdapterFactory.GetdpAppointmentsNotInvoicedDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAppointmentsNotInvoicedDataAdapter, IdpAppointmentsNotInvoicedDataAdapter)()
        End Function

        Public Overridable Function GetdpAppointmentsByPractitionerDateDataAdapter() As IdpAppointmentsByPractitionerDateDataAdapter Implements IDataAdapterFactory.GetdpAppointmentsByPractitionerDateDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAppointmentsByPractitionerDateDataAdapter, IdpAppointmentsByPractitionerDateDataAdapter)()
        End Function

        Public Overridable Function GetdpAppointmentsDataAdapter() As IdpAppointmentsDataAdapter Implements IDataAdapterFactory.GetdpAppointmentsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAppointmentsDataAdapter, IdpAppointmentsDataAdapter)()
        End Function

        Public Overridable Function GetdpAppointmentRemindersAllDataAdapter() As IdpAppointmentRemindersAllDataAdapter Implements IDataAdapterFactory.GetdpAppointmentRemindersAllDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAppointmentRemindersAllDataAdapter, IdpAppointmentRemindersAllDataAdapter)()
        End Function

        ''' <summary>
        ''' Like every getter, this leaves the proxy with the caller. Two callers who each call it
        ''' hold two unrelated adapters.
        ''' </summary>
        Public Overridable Function GetdpAppointmentClientsDataAdapter() As IdpAppointmentClientsDataAdapter Implements IDataAdapterFactory.GetdpAppointmentClientsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAppointmentClientsDataAdapter, IdpAppointmentClientsDataAdapter)()
        End Function

        Public Overridable Function GetdpAccountItemsDataAdapter() As IdpAccountItemsDataAdapter Implements IDataAdapterFactory.GetdpAccountItemsDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of dpAccountItemsDataAdapter, IdpAccountItemsDataAdapter)()
        End Function

        ''' <summary>
        ''' This is the last adapter getter. The members after it provide transactions for
        ''' IDataAdapterFactory and, through the two properties only, implement the Deklarit
        ''' IConnectedDataAdapterFactory members.
        ''' </summary>
        Public Overridable Function GetDoctorLetterDataDataAdapter() As IDoctorLetterDataDataAdapter Implements IDataAdapterFactory.GetDoctorLetterDataDataAdapter
            Return Microsoft.Practices.EnterpriseLibrary.PolicyInjection.PolicyInjection.Create(Of DoctorLetterDataDataAdapter, IDoctorLetterDataDataAdapter)()
        End Function

        ''' <summary>
        ''' Builds a new transaction at the requested isolation level. It is returned as the
        ''' Deklarit interface and is not passed through Policy Injection, so adapter policies do
        ''' not wrap the transaction's own methods. The caller owns the returned object and is
        ''' responsible for committing or rolling it back. Each call returns a separate transaction;
        ''' two calls do not join.
        ''' </summary>
        Public Function GetDeklaritTransaction(ByVal level As System.Data.IsolationLevel) As Deklarit.Data.IDeklaritTransaction Implements IDataAdapterFactory.GetDeklaritTransaction
            ' The level goes to the constructor unchanged, with no check here, so any
            ' IsolationLevel value, including Unspecified, reaches DeklaritTransaction as given.
            ' This is the same DeklaritTransaction type whose TransactionSlotName
            ' ServeSizeDataReader passes to its DataStore.
            Return New DeklaritTransaction(level)
        End Function

        ''' <summary>
        ''' This overload passes no isolation level, so the level is whatever DeklaritTransaction's
        ''' parameterless constructor chooses. Use the other overload when a specific level is
        ''' needed.
        ''' </summary>
        Public Function GetDeklaritTransaction() As Deklarit.Data.IDeklaritTransaction Implements IDataAdapterFactory.GetDeklaritTransaction
            ' Both overloads implement IDataAdapterFactory.GetDeklaritTransaction, and VB matches
            ' each Implements clause to the interface member with the same parameter list.
            ' Removing either overload leaves one interface member without an implementation.
            Return New DeklaritTransaction()
        End Function

        ''' <summary>
        ''' Reads and writes go straight to the process-wide Deklarit Enterprise Library singleton,
        ''' not to this factory. Setting the value through any factory instance changes it for every
        ''' other factory and for all code that reads the singleton. The property has no backing
        ''' field here.
        ''' </summary>
        Public Property EnterpriseLibraryConfigurationContext() As Object Implements Deklarit.Configuration.IConnectedDataAdapterFactory.EnterpriseLibraryConfigurationContext
            Get
                ' Returns the singleton's current context on every read. A value set earlier
                ' through another factory, or directly on the singleton, shows up here too.
                Return Deklarit.EnterpriseLibrary.EnterpriseLibrary.Instance.ConfigurationContext
            End Get
            Set(ByVal Value As Object)
                ' Overwrites the shared context for the whole process. The property itself has no
                ' lock or null check; whatever the singleton's setter accepts is stored.
                Deklarit.EnterpriseLibrary.EnterpriseLibrary.Instance.ConfigurationContext = Value
            End Set
        End Property

        ''' <summary>
        ''' The property is named after its own interface type. Inside this class, an unqualified
        ''' IDeklaritConfiguration means this property, so the type is written fully qualified where
        ''' it is needed.
        ''' </summary>
        Public Property IDeklaritConfiguration() As Deklarit.Configuration.IDeklaritConfiguration Implements Deklarit.Configuration.IConnectedDataAdapterFactory.IDeklaritConfiguration
            Get
                ' Like the context above, this returns the process-wide Deklarit configuration
                ' singleton rather than a per-factory value.
                Return Deklarit.Configuration.Configuration.Instance
            End Get
            Set(ByVal Value As Deklarit.Configuration.IDeklaritConfiguration)
                ' Replaces the configuration for every consumer of
                ' Deklarit.Configuration.Configuration.Instance in the process, not just for
                ' adapters created by this factory. Adapters already handed out may read the new
                ' configuration on their next access, depending on how they use the singleton.
                Deklarit.Configuration.Configuration.Instance = Value
            End Set
        End Property
    End Class
End Namespace
